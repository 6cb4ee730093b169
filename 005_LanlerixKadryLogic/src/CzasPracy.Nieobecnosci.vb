Imports System.Data.SqlClient
Imports Lanlerix.Common

''' <summary>
''' Calendars, absences (nieobecnosci), overtime, leave and benefit days: the working-time rules
''' the attendance, pay and declaration code rests on.
''' An absence row covers data_od..data_do (both days included); dninb holds its calendar days,
''' dninbr its working days and godzinnbr its working hours.
''' </summary>
Partial Public Class CzasPracy

    ''' <summary>
    ''' Passes the server and database names held in Zmienne to the base constructor; the overload
    ''' below takes a ready connection string instead.
    ''' </summary>
    Public Sub New()
        MyBase.New(Zmienne.DBServerName, Zmienne.DatabaseName)
    End Sub

    Public Sub New(ByVal ConnectionString As String)
        MyBase.New(ConnectionString)
    End Sub

#Region "Kalendarze"

    ''' <summary>The employee's calendar (pracownicy.kal_id), 0 when none.</summary>
    Public Function GetPracKalId(ByVal PracID As Long) As Long
        ' Returns 0 both when the employee row is missing and when kal_id is null.
        ' PoliczGodzinyRoboczeBezPytania treats that 0 as "no calendar" and returns 0 hours.
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT kal_id FROM pracownicy WHERE id=@id", LogicSql.P("@id", PracID))
        If DT.Rows.Count = 0 Then Return 0
        Return CLng(ADONET.CorrectNull(DT.Rows(0)(0), 0))
    End Function

    ''' <summary>
    ''' An unknown id and a null nazwa both give an empty string, so callers cannot tell the two
    ''' apart.
    ''' </summary>
    Public Function KalendarzGetName(ByVal KalID As Long) As String
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT nazwa FROM kalendarz WHERE id=@id", LogicSql.P("@id", KalID))
        If DT.Rows.Count = 0 Then Return ""
        Return ADONET.CorrectNull(DT.Rows(0)(0), "")
    End Function

    Public Function KalendarzGetFirstID() As Long
        ' Returns the lowest calendar id, or 0 when the kalendarz table is empty.
        Dim DT As DataTable = ADONET.GetQuery(ConnectionString, "SELECT TOP 1 id FROM kalendarz ORDER BY id", False, "ADO.NET")
        If DT.Rows.Count = 0 Then Return 0
        Return CLng(DT.Rows(0)(0))
    End Function

    Public Function KalendarzList() As DataTable
        ' nazwa is aliased to name, giving the same id/name column shape that ObecSkladnikiGetDT
        ' builds.
        Return ADONET.GetQuery(ConnectionString, "SELECT id,nazwa AS name FROM kalendarz ORDER BY nazwa", False, "ADO.NET")
    End Function

    ''' <summary>The week's hours g1 (Monday) .. g7 (Sunday) into Prog(0..6).</summary>
    Private Sub FillProgiForKalendarz(ByVal KalID As Long, ByRef Prog() As Decimal)
        ' Prog needs at least seven elements, since g1..g7 go into Prog(0)..Prog(6). When the
        ' calendar row is missing, Prog is left exactly as the caller passed it. A null g column
        ' becomes 0 hours, which IsDayFree treats as a free day.
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT g1,g2,g3,g4,g5,g6,g7 FROM kalendarz WHERE id=@id", LogicSql.P("@id", KalID))
        If DT.Rows.Count = 0 Then Exit Sub
        For I As Integer = 0 To 6
            Prog(I) = CDec(ADONET.CorrectNull(DT.Rows(0)(I), 0))
        Next
    End Sub

    ''' <summary>
    ''' A day of the calendar's exceptions (kalendarzwyjatki) overrides the week: True and its hours.
    ''' An exception of calendar 0 holds for every calendar; the calendar's own one comes first.
    ''' </summary>
    Private Function FillProgForTypDnia(ByVal KalID As Long, ByVal Data As Date, ByRef Value As Decimal) As Boolean
        ' ORDER BY isnull(kal_id,0) DESC puts the calendar's own exception (kal_id > 0) ahead of
        ' the shared row (kal_id 0), and only row 0 is read. Example: calendar 3 has g=4 on a date
        ' and the shared row has g=0; the result is True with Value 4. When False is returned,
        ' Value is left unchanged.
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT g FROM kalendarzwyjatki WHERE (kal_id=@kal OR isnull(kal_id,0)=0) and data=@data ORDER BY isnull(kal_id,0) DESC", LogicSql.P("@kal", KalID), LogicSql.P("@data", Data.Date))
        If DT.Rows.Count = 0 Then Return False
        Value = CDec(ADONET.CorrectNull(DT.Rows(0)(0), 0))
        Return True
    End Function

    ''' <summary>A day with no working hours in the calendar.</summary>
    Public Function IsDayFree(ByVal KalID As Long, ByVal Data As Date) As Boolean
        ' Zero or negative hours for the day both count as free.
        Return GetProgiForDay(KalID, Data) <= 0
    End Function

    ''' <summary>A holiday: an exception of the calendar on that day with no hours.</summary>
    Public Function IsSwieto(ByVal KalID As Long, ByVal Data As Date) As Boolean
        ' Only exceptions are checked. A Sunday with g7 = 0 in the week is therefore not a
        ' holiday. An exception with hours above 0, such as a working Saturday, also returns
        ' False.
        Dim Value As Decimal
        If Not FillProgForTypDnia(KalID, Data, Value) Then Return False
        Return Value <= 0
    End Function

#End Region

#Region "Typy i grupy nieobecności"

    ''' <summary>The absence types that make up a group (Nothing: no filter by group).</summary>
    Public Shared Function GrupaTypy(ByVal Grupa As enGrupyNieobecnosci) As enNieobecnosciTypy()
        ' Returning Nothing makes SqlTypy produce an empty filter, so callers get every type.
        ' Chorobowy is the union of the Wyn (employer-paid) and Zas (ZUS) lists.
        ' NieobecnosciZaplatne contains only the Wyn sickness types. RehabilitacyjneID and
        ' ZwolnienieRehabilitacyjne share one list.
        Select Case Grupa
            Case enGrupyNieobecnosci.ChoroboweWynID
                Return {enNieobecnosciTypy.NieobzpowoduchorobyWyn, enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn, enNieobecnosciTypy.Nieobzpowoduchoroby70Wyn}
            Case enGrupyNieobecnosci.ChoroboweZasID
                Return {enNieobecnosciTypy.NieobzpowoduchorobyZas, enNieobecnosciTypy.Nieobzpowoduchoroby100Zas, enNieobecnosciTypy.Nieobzpowoduchoroby70Zas, enNieobecnosciTypy.Nieobecnoscizpowoduchoroby}
            Case enGrupyNieobecnosci.RehabilitacyjneID, enGrupyNieobecnosci.ZwolnienieRehabilitacyjne
                Return {enNieobecnosciTypy.Okresrehabilitacyjny, enNieobecnosciTypy.Okresrehabilitacyjny100, enNieobecnosciTypy.Okresrehabilitacyjny90}
            Case enGrupyNieobecnosci.Chorobowy
                Return {enNieobecnosciTypy.NieobzpowoduchorobyWyn, enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn, enNieobecnosciTypy.Nieobzpowoduchoroby70Wyn, _
                        enNieobecnosciTypy.NieobzpowoduchorobyZas, enNieobecnosciTypy.Nieobzpowoduchoroby100Zas, enNieobecnosciTypy.Nieobzpowoduchoroby70Zas, enNieobecnosciTypy.Nieobecnoscizpowoduchoroby}
            Case enGrupyNieobecnosci.ZasilkiChorobowe
                Return {enNieobecnosciTypy.NieobzpowoduchorobyZas, enNieobecnosciTypy.Nieobzpowoduchoroby100Zas, enNieobecnosciTypy.Nieobzpowoduchoroby70Zas, enNieobecnosciTypy.Nieobecnoscizpowoduchoroby, _
                        enNieobecnosciTypy.Okresrehabilitacyjny, enNieobecnosciTypy.Okresrehabilitacyjny100, enNieobecnosciTypy.Okresrehabilitacyjny90}
            Case enGrupyNieobecnosci.ZasilkiOpiekuńcze
                Return {enNieobecnosciTypy.Urlopopiekunczy, enNieobecnosciTypy.UrlopopiekunczyCzlonek}
            Case enGrupyNieobecnosci.UrlopBezplatny
                Return {enNieobecnosciTypy.Urlopbezplatny, enNieobecnosciTypy.UrlopBezplatnyObligatoryjny, enNieobecnosciTypy.UrlopUbezplatnymacierzynski, enNieobecnosciTypy.UrlopUbezplatnyRodzicielski}
            Case enGrupyNieobecnosci.NieobecnosciZaplatne
                Return {enNieobecnosciTypy.UrlopWypoczynkowy, enNieobecnosciTypy.UrlopNaZadanie, enNieobecnosciTypy.UrlopOkolicznosciowy, enNieobecnosciTypy.Nieobecnoscusprawiedliwiona, _
                        enNieobecnosciTypy.NieobzpowoduchorobyWyn, enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn, enNieobecnosciTypy.Nieobzpowoduchoroby70Wyn}
            Case enGrupyNieobecnosci.Nieobecnośći_InneGodzinowe
                Return {enNieobecnosciTypy.WyjsciePrywatne}
            Case Else
                ' NieUwzgledniaj, UmowaOPrace, CzasPracy: every type
                Return Nothing
        End Select
    End Function

    ''' <summary>Sickness paid by the employer or by ZUS.</summary>
    Public Shared Function JestChorobowa(ByVal Typ As enNieobecnosciTypy) As Boolean
        ' Builds a fresh Chorobowy array on every call. The rehabilitation types are not in that
        ' group, so they return False.
        Return Array.IndexOf(GrupaTypy(enGrupyNieobecnosci.Chorobowy), Typ) >= 0
    End Function

    ''' <summary>Paid leave: annual (also on demand) and occasional leave.</summary>
    Public Shared Function JestUrlopemZWynagrodzeniem(ByVal Typ As enNieobecnosciTypy) As Boolean
        ' UrlopWypoczynkowyPlanowany is not listed, so planned leave does not count as paid leave
        ' here.
        Select Case Typ
            Case enNieobecnosciTypy.UrlopWypoczynkowy, enNieobecnosciTypy.UrlopNaZadanie, enNieobecnosciTypy.UrlopOkolicznosciowy
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Absences in whose days attendance is still recorded: a delegation, planned leave and the
    ''' corrections of benefits paid earlier; the additional maternity and parental leave when
    ''' ZMacierzynskimDodatkowym (the employee works during it).
    ''' </summary>
    Public Shared Function NieZmniejszaObecnosci(ByVal Typ As enNieobecnosciTypy, ByVal ZMacierzynskimDodatkowym As Boolean) As Boolean
        ' A True result makes NieobecnosciZMniejszajaceObecnoscGet count the calendar days but
        ' skip the working days, hours and every per-kind total. The four additional maternity and
        ' parental types follow the flag, so the same row counts either way depending on the
        ' caller.
        Select Case Typ
            Case enNieobecnosciTypy.Delegacja, enNieobecnosciTypy.UrlopWypoczynkowyPlanowany, _
                 enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiego, enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiegoDod, enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiegoDod80, _
                 enNieobecnosciTypy.WyrownanieZasilkuRodzicielskiegoDod60, enNieobecnosciTypy.WyrownanieZasilkuRodzicielskiegoDod80, enNieobecnosciTypy.WyrownanieZasilkuOjcowskiego, _
                 enNieobecnosciTypy.WyrownanieZasilkuOpiekunczego, enNieobecnosciTypy.WyrownanieZasilkuChorobowegoUbezpChor, enNieobecnosciTypy.WyrownanieZasilkuChorobowegoUbezpWyp, _
                 enNieobecnosciTypy.WyrownanieSwiadczeniaRehabUbezpChor, enNieobecnosciTypy.WyrownanieSwiadczeniaRehabUbezpWyp, enNieobecnosciTypy.WyrownanieWynChorSrPrac
                Return True
            Case enNieobecnosciTypy.UrlopMacierzynskiDodatkowy, enNieobecnosciTypy.UrlopMacierzynskiDod80, enNieobecnosciTypy.UrlopRodzicielski80, enNieobecnosciTypy.UrlopRodzicielski60
                Return ZMacierzynskimDodatkowym
        End Select
        Return False
    End Function

    ''' <summary>The short mark of an absence on the attendance lists.</summary>
    Public Shared Function SymbolNieobecnosci(ByVal Typ As enNieobecnosciTypy) As String
        ' The sickness check runs before the Select, so all seven sickness types get "C". Any type
        ' not named below falls to "N".
        If JestChorobowa(Typ) Then Return "C"
        Select Case Typ
            Case enNieobecnosciTypy.UrlopWypoczynkowy, enNieobecnosciTypy.UrlopWypoczynkowyPlanowany : Return "U"
            Case enNieobecnosciTypy.UrlopNaZadanie : Return "UŻ"
            Case enNieobecnosciTypy.UrlopOkolicznosciowy : Return "UO"
            Case enNieobecnosciTypy.Urlopbezplatny, enNieobecnosciTypy.UrlopBezplatnyObligatoryjny, enNieobecnosciTypy.UrlopUbezplatnymacierzynski, enNieobecnosciTypy.UrlopUbezplatnyRodzicielski : Return "UB"
            Case enNieobecnosciTypy.Urlopwychowawczy, enNieobecnosciTypy.UrlopwychowawczySamMat, enNieobecnosciTypy.NieplanowanyUrlopWychowawczy, enNieobecnosciTypy.UrlopWychowawczyCzesciowy : Return "UW"
            Case enNieobecnosciTypy.Urlopmacierzynski, enNieobecnosciTypy.UrlopMacierzynskiZas, enNieobecnosciTypy.UrlopMacierzynski80, enNieobecnosciTypy.UrlopMacierzynskiZas80, _
                 enNieobecnosciTypy.UrlopMacierzynskiDodatkowy, enNieobecnosciTypy.DodatkowyUrlopMacierzynskiZas, enNieobecnosciTypy.UrlopMacierzynskiDod80, enNieobecnosciTypy.DodatkowyUrlopMacierzynskiZas80 : Return "M"
            Case enNieobecnosciTypy.UrlopRodzicielski60, enNieobecnosciTypy.UrlopRodzicielskiZas60, enNieobecnosciTypy.UrlopRodzicielski80, enNieobecnosciTypy.UrlopRodzicielskiZas80 : Return "R"
            Case enNieobecnosciTypy.UrlopOjcowski, enNieobecnosciTypy.UrlopOjcowskiZas : Return "T"
            Case enNieobecnosciTypy.Urlopopiekunczy, enNieobecnosciTypy.UrlopopiekunczyCzlonek : Return "O"
            Case enNieobecnosciTypy.Okresrehabilitacyjny, enNieobecnosciTypy.Okresrehabilitacyjny100, enNieobecnosciTypy.Okresrehabilitacyjny90 : Return "SR"
            Case enNieobecnosciTypy.Nieobecnoscusprawiedliwiona : Return "NU"
            Case enNieobecnosciTypy.Nieobecnoscnieusprawiedliwiona : Return "NN"
            Case enNieobecnosciTypy.WyjsciePrywatne : Return "WP"
            Case enNieobecnosciTypy.Delegacja : Return "D"
            Case Else : Return "N"
        End Select
    End Function

    ''' <summary>" and typ IN (...)" for one type, a group, or nothing when neither is chosen.</summary>
    Private Shared Function SqlTypy(ByVal Grupa As enGrupyNieobecnosci, ByVal Typ As enNieobecnosciTypy) As String
        ' A chosen Typ wins over the group. The enum is written as its integer, so no quoting is
        ' needed. Example: Typ NieWybrana with group ZasilkiOpiekuńcze gives " and typ IN (x,y)"
        ' for the two care-leave values.
        If Typ <> enNieobecnosciTypy.NieWybrana Then Return " and typ=" & CInt(Typ)
        Return SqlTypy(GrupaTypy(Grupa))
    End Function

    Private Shared Function SqlTypy(ByVal Typy() As enNieobecnosciTypy) As String
        ' The empty string means "no type filter". The leading " and " is required because
        ' NieobecnosciWOkresie appends this text straight after its own conditions.
        If Typy Is Nothing OrElse Typy.Length = 0 Then Return ""
        Dim L As New List(Of String)
        For Each T As enNieobecnosciTypy In Typy
            L.Add(CInt(T).ToString)
        Next
        Return " and typ IN (" & String.Join(",", L.ToArray) & ")"
    End Function

    ''' <summary>
    ''' Expects every column from SELECT * on nieobecnosci. A null data_od or data_do becomes
    ''' Nothing, which is Date.MinValue. Symbol is derived from the type, not read from the table.
    ''' </summary>
    Private Shared Function NieobecnoscFromRow(ByVal R As DataRow) As structNieobecnosc
        Dim N As New structNieobecnosc
        N.ID = CLng(ADONET.CorrectNull(R("id"), 0))
        N.PracID = CLng(ADONET.CorrectNull(R("prac_id"), 0))
        N.Typ = CType(CInt(ADONET.CorrectNull(R("typ"), 0)), enNieobecnosciTypy)
        N.DataOd = ADONET.CorrectNull(R("data_od"), Nothing)
        N.DataDo = ADONET.CorrectNull(R("data_do"), Nothing)
        N.PlatnaRok = CInt(ADONET.CorrectNull(R("platna_rok"), 0))
        N.PlatnaMies = CInt(ADONET.CorrectNull(R("platna_mies"), 0))
        N.KodNieobecnosci = ADONET.CorrectNull(R("kodnieobecnosci"), "")
        N.KodChoroby = ADONET.CorrectNull(R("kodchoroby"), "")
        N.DniNieobecnosci = CDec(ADONET.CorrectNull(R("dninb"), 0))
        N.DniNieobecnosciRobocze = CDec(ADONET.CorrectNull(R("dninbr"), 0))
        N.GodzinyNieobecnosciRobocze = CDec(ADONET.CorrectNull(R("godzinnbr"), 0))
        N.Symbol = SymbolNieobecnosci(N.Typ)
        Return N
    End Function

    ''' <summary>Days of Od..Do (both included) that fall within Poczatek..Koniec.</summary>
    Public Shared Function DniWspolne(ByVal Od As Date, ByVal DoDnia As Date, ByVal Poczatek As Date, ByVal Koniec As Date) As Integer
        ' Clamps the period to the range and counts both end days. Example: Od 28 Jan, DoDnia 5
        ' Feb, range 1..28 Feb gives 1 Feb..5 Feb, DateDiff 4, result 5. Disjoint periods give 0,
        ' never a negative number.
        If Od < Poczatek Then Od = Poczatek
        If DoDnia > Koniec Then DoDnia = Koniec
        If DoDnia < Od Then Return 0
        Return CInt(DateDiff(DateInterval.Day, Od.Date, DoDnia.Date)) + 1
    End Function

#End Region

#Region "Nieobecności"

    ''' <summary>The employee's absences touching Od..Do, oldest first.</summary>
    Private Function NieobecnosciWOkresie(ByVal PracID As Long, ByVal Od As Date, ByVal DoDnia As Date, ByVal WarunekTypow As String, Optional ByVal SqlDet As String = "", Optional ByVal KodNieobecnosci As String = "") As DataTable
        ' The test data_od<=@do and data_do>=@od catches every absence that touches the range,
        ' including ones that start earlier or end later. Callers must clip the dates themselves.
        ' SqlDet is a ready SQL condition joined with " and ". @kod is always passed but is only
        ' used when KodNieobecnosci is set. ORDER BY data_od lets callers take the first or last
        ' row as the earliest or latest start.
        Dim Sql As String = "SELECT * FROM nieobecnosci WHERE prac_id=@id and data_od<=@do and data_do>=@od" & WarunekTypow
        If SqlDet <> "" Then Sql &= " and " & SqlDet
        If KodNieobecnosci <> "" Then Sql &= " and kodnieobecnosci=@kod"
        Sql &= " ORDER BY data_od"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@id", PracID), LogicSql.P("@od", Od.Date), LogicSql.P("@do", DoDnia.Date), LogicSql.P("@kod", KodNieobecnosci))
    End Function

    ''' <summary>The absence on a day (the first one when two overlap); ID 0 when none.</summary>
    Public Function NieobecnosciwDniu(ByVal PracID As Long, ByVal Data As Date) As structNieobecnosc
        ' When absences overlap on the day, the one with the earliest data_od is returned. An
        ' empty structNieobecnosc carries ID 0.
        Dim DT As DataTable = NieobecnosciWOkresie(PracID, Data, Data, "")
        If DT.Rows.Count = 0 Then Return New structNieobecnosc
        Return NieobecnoscFromRow(DT.Rows(0))
    End Function

    Public Function isNieobecnosciwDniu(ByVal PracID As Long, ByVal Data As Date, ByVal Typ As enNieobecnosciTypy) As Boolean
        ' NieUwzgledniaj maps to no group filter. With Typ NieWybrana this returns True for an
        ' absence of any type on that day.
        Return NieobecnosciWOkresie(PracID, Data, Data, SqlTypy(enGrupyNieobecnosci.NieUwzgledniaj, Typ)).Rows.Count > 0
    End Function

    Public Function NieobecnosciwMiesiacuIS(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer, ByVal Typ As enNieobecnosciTypy) As Boolean
        ' True when at least one calendar day of the type falls in the month.
        Return NieobecnosciwMiesiacuDni(PracID, Rok, Mies, Typ) > 0
    End Function

    ''' <summary>Calendar days of the type's absences that fall in the month.</summary>
    Public Function NieobecnosciwMiesiacuDni(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer, ByVal Typ As enNieobecnosciTypy) As Integer
        ' The month bounds are the first and last calendar day; DaysInMonth handles leap February.
        Dim Poczatek As Date = DateSerial(Rok, Mies, 1)
        Dim Koniec As Date = DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies))
        Dim Ret As Integer = 0
        For Each R As DataRow In NieobecnosciWOkresie(PracID, Poczatek, Koniec, SqlTypy(enGrupyNieobecnosci.NieUwzgledniaj, Typ)).Rows
            ' Each absence is clipped to the month. Two overlapping rows each add their own days.
            Ret += DniWspolne(R("data_od"), R("data_do"), Poczatek, Koniec)
        Next
        Return Ret
    End Function

    ''' <summary>
    ''' Periods (data_od, data_do, cut to Od..Do), then typ, days in the range and id, of a type or,
    ''' with no type, of a group.
    ''' </summary>
    Public Function NieobecnosciListDaty(ByVal PracID As Long, ByVal Od As Date, ByVal DoDnia As Date, ByVal Grupa As enGrupyNieobecnosci, ByVal Typ As enNieobecnosciTypy, ByVal SqlDet As String) As DataTable
        ' dni equals the length of the clipped data_od..data_do in the same row, because both use
        ' the same Od..DoDnia range.
        Dim Ret As New DataTable("nieobecnosci")
        Ret.Columns.Add("data_od", GetType(Date))
        Ret.Columns.Add("data_do", GetType(Date))
        Ret.Columns.Add("typ", GetType(Integer))
        Ret.Columns.Add("dni", GetType(Integer))
        Ret.Columns.Add("id", GetType(Long))
        For Each R As DataRow In NieobecnosciWOkresie(PracID, Od, DoDnia, SqlTypy(Grupa, Typ), SqlDet).Rows
            ' Example: an absence from 20 Dec to 10 Jan with range 1..31 Jan becomes a row 1
            ' Jan..10 Jan with dni 10.
            Dim DOd As Date = IIf(CDate(R("data_od")) < Od, Od.Date, CDate(R("data_od")))
            Dim DDo As Date = IIf(CDate(R("data_do")) > DoDnia, DoDnia.Date, CDate(R("data_do")))
            Ret.Rows.Add(DOd, DDo, ADONET.CorrectNull(R("typ"), 0), DniWspolne(R("data_od"), R("data_do"), Od, DoDnia), R("id"))
        Next
        Return Ret
    End Function

    ''' <summary>As above, for a list of types.</summary>
    Public Function NieobecnosciListDaty(ByVal PracID As Long, ByVal Od As Date, ByVal DoDnia As Date, ByVal Typy() As enNieobecnosciTypy, ByVal Typ As enNieobecnosciTypy, ByVal SqlDet As String) As DataTable
        ' All types are fetched first, then filtered in memory. Rows are removed from the end
        ' backwards so the remaining indexes stay valid. A chosen Typ makes Typy irrelevant, and
        ' Typy Nothing keeps every type.
        Dim Ret As DataTable = NieobecnosciListDaty(PracID, Od, DoDnia, enGrupyNieobecnosci.NieUwzgledniaj, Typ, SqlDet)
        If Typ <> enNieobecnosciTypy.NieWybrana OrElse Typy Is Nothing Then Return Ret
        For I As Integer = Ret.Rows.Count - 1 To 0 Step -1
            If Array.IndexOf(Typy, CType(CInt(Ret.Rows(I)("typ")), enNieobecnosciTypy)) < 0 Then Ret.Rows.RemoveAt(I)
        Next
        Return Ret
    End Function

    Public Function NieobecnosciList(ByVal PracID As Long, ByVal Od As Date, ByVal DoDnia As Date, ByVal Grupa As enGrupyNieobecnosci, ByVal Typ As enNieobecnosciTypy, ByVal SqlDet As String) As DataTable
        ' Same result as NieobecnosciListDaty with the same arguments.
        Return NieobecnosciListDaty(PracID, Od, DoDnia, Grupa, Typ, SqlDet)
    End Function

    ''' <summary>"od .. do ..; " for each period, as the work certificate writes them.</summary>
    Public Function NieobecnosciListString(ByVal PracID As Long, ByVal Od As Date, ByVal DoDnia As Date, ByVal Grupa As enGrupyNieobecnosci, ByVal Typ As enNieobecnosciTypy, ByVal SqlDet As String) As String
        Dim Ret As String = ""
        For Each R As DataRow In NieobecnosciListDaty(PracID, Od, DoDnia, Grupa, Typ, SqlDet).Rows
            ' Uses the clipped dates from columns 0 and 1. The result keeps its trailing "; " and
            ' is empty when there are no periods.
            Ret &= "od " & CDate(R(0)).ToString("dd.MM.yyyy") & " do " & CDate(R(1)).ToString("dd.MM.yyyy") & "; "
        Next
        Return Ret
    End Function

    ''' <summary>Persons (prac_id) absent on the day with one of the types; PracID above 0 checks that one.</summary>
    Public Function OsobyNaNieobecnosci(ByVal Data As Date, ByVal Typy() As enNieobecnosciTypy, ByVal PracID As Long) As DataTable
        ' DISTINCT gives one row per person, however many absences match. With Typy Nothing or
        ' empty, any type counts. PracID is written into the SQL as a number.
        Dim Sql As String = "SELECT DISTINCT prac_id FROM nieobecnosci WHERE data_od<=@d and data_do>=@d" & SqlTypy(Typy)
        If PracID > 0 Then Sql &= " and prac_id=" & PracID
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@d", Data.Date))
    End Function

    ''' <summary>
    ''' Days in Od..Do of the given types (all when none): calendar days, or the absences' working
    ''' hours when WGodzinach.
    ''' </summary>
    Public Function NieobecnosciCzasDniWOkresie(ByVal PracID As Long, ByVal Od As Date, ByVal DoDnia As Date, ByVal SystemGodzinowy As Boolean, ByVal Typy() As enNieobecnosciTypy, ByVal WGodzinach As Boolean) As Decimal
        ' Each absence is clipped to Od..DoDnia. In hour mode its hours come from the employee's
        ' calendar, not from godzinnbr, and are 0 for an employee with no calendar. With
        ' SystemGodzinowy the sum goes through DodajGodziny, as Dodaj does.
        Dim Ret As Decimal = 0
        For Each R As DataRow In NieobecnosciWOkresie(PracID, Od, DoDnia, SqlTypy(Typy)).Rows
            If WGodzinach Then
                Dim Godz As Decimal = PoliczGodzinyRoboczeBezPytania(PracID, IIf(CDate(R("data_od")) < Od, Od, R("data_od")), IIf(CDate(R("data_do")) > DoDnia, DoDnia, R("data_do")), SystemGodzinowy)
                Ret = IIf(SystemGodzinowy, DodajGodziny(Ret, Godz), Ret + Godz)
            Else
                Ret += DniWspolne(R("data_od"), R("data_do"), Od, DoDnia)
            End If
        Next
        Return Ret
    End Function

    ''' <summary>Calendar days in the month of the absences whose dec_typ is DecTyp.</summary>
    Public Function GetDecNB(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer, ByVal DecTyp As Integer, ByVal SqlDet As String) As Integer
        ' Same month clipping as NieobecnosciwMiesiacuDni, but the filter is dec_typ, written into
        ' the SQL as an integer, instead of typ.
        Dim Poczatek As Date = DateSerial(Rok, Mies, 1)
        Dim Koniec As Date = DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies))
        Dim Ret As Integer = 0
        For Each R As DataRow In NieobecnosciWOkresie(PracID, Poczatek, Koniec, " and dec_typ=" & DecTyp, SqlDet).Rows
            Ret += DniWspolne(R("data_od"), R("data_do"), Poczatek, Koniec)
        Next
        Return Ret
    End Function

    ''' <summary>
    ''' The month's absences that take away from the calendar's working time: working days and
    ''' hours of each absence within the month, by the employee's calendar. A private exit only
    ''' takes its own hours; the types that keep attendance (NieZmniejszaObecnosci) take nothing.
    ''' Typ other than NieWybrana counts that type alone.
    ''' </summary>
    Public Function NieobecnosciZMniejszajaceObecnoscGet(ByVal PracID As Long, ByVal Mies As Integer, ByVal Rok As Integer, ByVal SystemGodzinowy As Boolean, ByVal Typ As enNieobecnosciTypy, ByVal ZMacierzynskimDodatkowym As Boolean) As structNieobecnosciObliczeniowe
        ' Every total in Ret starts at its default and only grows. With Typ NieWybrana all absence
        ' types are read.
        Dim Ret As New structNieobecnosciObliczeniowe
        Dim Poczatek As Date = DateSerial(Rok, Mies, 1)
        Dim Koniec As Date = DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies))
        For Each R As DataRow In NieobecnosciWOkresie(PracID, Poczatek, Koniec, SqlTypy(enGrupyNieobecnosci.NieUwzgledniaj, Typ)).Rows
            Dim N As structNieobecnosc = NieobecnoscFromRow(R)
            ' Od and DoDnia are the absence clipped to the month. They feed the calendar counts.
            ' Dni below is counted from the unclipped dates through DniWspolne.
            Dim Od As Date = IIf(N.DataOd < Poczatek, Poczatek, N.DataOd)
            Dim DoDnia As Date = IIf(N.DataDo > Koniec, Koniec, N.DataDo)
            ' A private exit adds its stored godzinnbr whole, without clipping to the month, to
            ' both its own total and the total absence hours. It adds no days and does not reach
            ' the later checks.
            If N.Typ = enNieobecnosciTypy.WyjsciePrywatne Then
                Ret.GodzinyWyjscPrywatnych = Dodaj(Ret.GodzinyWyjscPrywatnych, N.GodzinyNieobecnosciRobocze, SystemGodzinowy)
                Ret.GodzinyNieobecnosciRobocze = Dodaj(Ret.GodzinyNieobecnosciRobocze, N.GodzinyNieobecnosciRobocze, SystemGodzinowy)
                Continue For
            End If
            ' Calendar days are counted for every remaining type, including the attendance-keeping
            ' ones. A delegation adds to both DniNieobecnosci and DniDelegacji.
            Dim Dni As Integer = DniWspolne(N.DataOd, N.DataDo, Poczatek, Koniec)
            Ret.DniNieobecnosci += Dni
            If N.Typ = enNieobecnosciTypy.Delegacja Then Ret.DniDelegacji += Dni
            ' From here on, only absences that reduce attendance are counted.
            If NieZmniejszaObecnosci(N.Typ, ZMacierzynskimDodatkowym) Then Continue For
            ' Working days and hours come from the calendar for the clipped period, not from the
            ' stored dninbr or godzinnbr.
            Dim DniRob As Integer = PoliczDniRobocze(PracID, Od, DoDnia)
            Dim GodzRob As Decimal = PoliczGodzinyRoboczeBezPytania(PracID, Od, DoDnia, SystemGodzinowy)
            Ret.DniNieobecnosciRobocze += DniRob
            Ret.GodzinyNieobecnosciRobocze = Dodaj(Ret.GodzinyNieobecnosciRobocze, GodzRob, SystemGodzinowy)
            ' Unpaid leave of every kind and unjustified absence add their working hours to the
            ' unpaid-hours total.
            Select Case N.Typ
                Case enNieobecnosciTypy.Urlopbezplatny, enNieobecnosciTypy.UrlopBezplatnyObligatoryjny, enNieobecnosciTypy.UrlopUbezplatnymacierzynski, enNieobecnosciTypy.UrlopUbezplatnyRodzicielski, enNieobecnosciTypy.Nieobecnoscnieusprawiedliwiona
                    Ret.GodzinyUrlopuBezWynagrodzenia = Dodaj(Ret.GodzinyUrlopuBezWynagrodzenia, GodzRob, SystemGodzinowy)
                ' Rehabilitation periods add calendar days to DniChorobyZmniejszajace but not to
                ' DniChoroby.
                Case enNieobecnosciTypy.Okresrehabilitacyjny, enNieobecnosciTypy.Okresrehabilitacyjny100, enNieobecnosciTypy.Okresrehabilitacyjny90
                    Ret.DniChorobyZmniejszajace += Dni
            End Select
            ' Example: sickness from 25 Jan to 10 Feb counted for February gives Dni 10 added to
            ' both sickness totals, and ChoroboweStartPopMies becomes True.
            If JestChorobowa(N.Typ) Then
                Ret.DniChorobyZmniejszajace += Dni
                Ret.DniChoroby += Dni
                If N.DataOd < Poczatek Then Ret.ChoroboweStartPopMies = True
            End If
            Select Case N.Typ
                Case enNieobecnosciTypy.Okresrehabilitacyjny, enNieobecnosciTypy.Okresrehabilitacyjny100, enNieobecnosciTypy.Okresrehabilitacyjny90
                    Ret.DniNieobecnosciRehab += Dni
            End Select
            ' Paid-leave days are working days, not calendar days. Occasional leave adds to the
            ' paid total and to its own hours only. Annual and on-demand leave also add to
            ' DniUrlopu and the leave-only hours.
            If JestUrlopemZWynagrodzeniem(N.Typ) Then
                Ret.DniUrlopuzWynagrodzeniem += DniRob
                Ret.GodzinyUrlopuZWynagrodzeniem = Dodaj(Ret.GodzinyUrlopuZWynagrodzeniem, GodzRob, SystemGodzinowy)
                If N.Typ = enNieobecnosciTypy.UrlopOkolicznosciowy Then
                    Ret.GodzinyUrlopuZWynagrodzeniemTylkoOkolicz = Dodaj(Ret.GodzinyUrlopuZWynagrodzeniemTylkoOkolicz, GodzRob, SystemGodzinowy)
                Else
                    Ret.DniUrlopu += DniRob
                    Ret.GodzinyUrlopuZWynagrodzeniemTylkoUrlop = Dodaj(Ret.GodzinyUrlopuZWynagrodzeniemTylkoUrlop, GodzRob, SystemGodzinowy)
                End If
            End If
        Next
        Return Ret
    End Function

    ''' <summary>The month's absences as the pay calculation counts them.</summary>
    Public Function NieobecnosciObliczenioweGet(ByVal PracID As Long, ByVal Mies As Integer, ByVal Rok As Integer, ByVal SystemGodzinowy As Boolean, ByVal ZMacierzynskimDodatkowym As Boolean) As structNieobecnosciObliczeniowe
        ' NieWybrana makes the month count every absence type.
        Return NieobecnosciZMniejszajaceObecnoscGet(PracID, Mies, Rok, SystemGodzinowy, enNieobecnosciTypy.NieWybrana, ZMacierzynskimDodatkowym)
    End Function

    Private Function Dodaj(ByVal a As Decimal, ByVal b As Decimal, ByVal SystemGodzinowy As Boolean) As Decimal
        ' Only the hour-mode sum goes through DodajGodziny; day mode is plain decimal addition.
        If SystemGodzinowy Then Return DodajGodziny(a, b)
        Return a + b
    End Function

    ''' <summary>As PoliczGodzinyRobocze, without the warning for an employee with no calendar (0 hours).</summary>
    Private Function PoliczGodzinyRoboczeBezPytania(ByVal PracID As Long, ByVal Od As Date, ByVal DoDnia As Date, ByVal SystemGodzinowy As Boolean) As Decimal
        ' The calendar check comes first, so PoliczGodzinyRobocze is never reached for an employee
        ' without kal_id.
        If GetPracKalId(PracID) = 0 Then Return 0
        Return PoliczGodzinyRobocze(PracID, Od, DoDnia, SystemGodzinowy)
    End Function

    ''' <summary>
    ''' The absences for the benefit card (karta zasiłkowa) in the year: the benefit types,
    ''' oldest first. ZUmowZlecen adds the ones paid under civil contracts (dec_typ 1).
    ''' </summary>
    Public Function NieobecnosciKartaZasilkowa(ByVal PracID As Long, ByVal Rok As Integer, ByVal ZUmowZlecen As Boolean) As DataTable
        ' The list joins all sickness, rehabilitation and care types with the maternity, parental,
        ' paternity and childcare leave types.
        Dim Typy As New List(Of enNieobecnosciTypy)
        Typy.AddRange(GrupaTypy(enGrupyNieobecnosci.Chorobowy))
        Typy.AddRange(GrupaTypy(enGrupyNieobecnosci.RehabilitacyjneID))
        Typy.AddRange(GrupaTypy(enGrupyNieobecnosci.ZasilkiOpiekuńcze))
        Typy.AddRange(New enNieobecnosciTypy() {enNieobecnosciTypy.Urlopmacierzynski, enNieobecnosciTypy.UrlopMacierzynskiZas, enNieobecnosciTypy.UrlopMacierzynski80, enNieobecnosciTypy.UrlopMacierzynskiZas80, _
            enNieobecnosciTypy.UrlopMacierzynskiDodatkowy, enNieobecnosciTypy.DodatkowyUrlopMacierzynskiZas, enNieobecnosciTypy.UrlopMacierzynskiDod80, enNieobecnosciTypy.DodatkowyUrlopMacierzynskiZas80, _
            enNieobecnosciTypy.UrlopRodzicielski60, enNieobecnosciTypy.UrlopRodzicielskiZas60, enNieobecnosciTypy.UrlopRodzicielski80, enNieobecnosciTypy.UrlopRodzicielskiZas80, _
            enNieobecnosciTypy.UrlopOjcowski, enNieobecnosciTypy.UrlopOjcowskiZas, enNieobecnosciTypy.Urlopwychowawczy, enNieobecnosciTypy.UrlopwychowawczySamMat, _
            enNieobecnosciTypy.NieplanowanyUrlopWychowawczy, enNieobecnosciTypy.UrlopWychowawczyCzesciowy})
        ' year(data_od)=@rok selects absences that start in the year, unclipped. An absence
        ' carried over from the previous December is left out, and one running into the next year
        ' is returned whole.
        Dim Sql As String = "SELECT * FROM nieobecnosci WHERE prac_id=@id and year(data_od)=@rok" & SqlTypy(Typy.ToArray)
        ' A null dec_typ is treated as 0, so such rows stay in the list.
        If Not ZUmowZlecen Then Sql &= " and isnull(dec_typ,0)<>1"
        Sql &= " ORDER BY data_od"
        Return LogicSql.Query(ConnectionString, Sql, LogicSql.P("@id", PracID), LogicSql.P("@rok", Rok))
    End Function

    ''' <summary>The month (1-12) in which the last sickness of the year began, 0 when none.</summary>
    Public Function ChorobaWPoprzednimRokuGetMIes(ByVal PracID As Long, ByVal Rok As Integer) As Integer
        ' Rows come oldest first, so the last row is the sickness that started latest among those
        ' touching the year.
        Dim DT As DataTable = NieobecnosciWOkresie(PracID, DateSerial(Rok, 1, 1), DateSerial(Rok, 12, 31), SqlTypy(GrupaTypy(enGrupyNieobecnosci.Chorobowy)))
        If DT.Rows.Count = 0 Then Return 0
        Dim Ostatnia As Date = DT.Rows(DT.Rows.Count - 1)("data_od")
        ' A sickness that started in the previous year and runs into this one counts as January.
        ' Example: the only sickness is 20 Dec..15 Jan, Rok is the January year, and the result is
        ' 1.
        If Ostatnia.Year < Rok Then Return 1
        Return Ostatnia.Month
    End Function

    ''' <summary>
    ''' Benefit days used in the year: the stored dnizasilkowe row when there is one, else counted
    ''' from the absences of the year; SaDniZasilkowe where there is a row or days were counted.
    ''' </summary>
    Public Function DniZasilkowe(ByVal PracID As Long, ByVal Rok As Integer) As structDniZasilkowe
        ' A stored dnizasilkowe row is used as it stands and ends the method. Days are counted
        ' from absences only when there is no row.
        Dim Ret As New structDniZasilkowe
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT * FROM dnizasilkowe WHERE prac_id=@id and rok=@rok", LogicSql.P("@id", PracID), LogicSql.P("@rok", Rok))
        If DT.Rows.Count > 0 Then
            With DT.Rows(0)
                Ret.ChoroboweW = ADONET.CorrectNull(.Item("chorobowew"), 0)
                Ret.ChoroboweZ = ADONET.CorrectNull(.Item("chorobowez"), 0)
                Ret.Macierzynskie = ADONET.CorrectNull(.Item("macierzynskie"), 0)
                Ret.MacierzynskieDod = ADONET.CorrectNull(.Item("macierzynskiedod"), 0)
                Ret.MacierzynskieOjcowskie = ADONET.CorrectNull(.Item("macierzynskieojcowskie"), 0)
                Ret.Opiekuncze = ADONET.CorrectNull(.Item("opiekuncze"), 0)
                Ret.OpiekunczeRodz = ADONET.CorrectNull(.Item("opiekunczerodz"), 0)
                Ret.Rehabilitacyjne = ADONET.CorrectNull(.Item("rehabilitacyjne"), 0)
                Ret.Rodzicielski = ADONET.CorrectNull(.Item("rodzicielski"), 0)
                Ret.Wychowawcze = ADONET.CorrectNull(.Item("wychowawcze"), 0)
            End With
            Ret.SaDniZasilkowe = True
            Return Ret
        End If
        ' Counted days are clipped to the year, so an absence spanning New Year splits its days
        ' between the two years.
        Dim Poczatek As Date = DateSerial(Rok, 1, 1), Koniec As Date = DateSerial(Rok, 12, 31)
        For Each R As DataRow In NieobecnosciWOkresie(PracID, Poczatek, Koniec, "").Rows
            Dim Dni As Integer = DniWspolne(R("data_od"), R("data_do"), Poczatek, Koniec)
            Dim Typ As enNieobecnosciTypy = CInt(ADONET.CorrectNull(R("typ"), 0))
            ' Types not named in these cases, such as paid leave or delegation, add nothing.
            Select Case Typ
                Case enNieobecnosciTypy.NieobzpowoduchorobyWyn, enNieobecnosciTypy.Nieobzpowoduchoroby100Wyn, enNieobecnosciTypy.Nieobzpowoduchoroby70Wyn
                    Ret.ChoroboweW += Dni
                Case enNieobecnosciTypy.NieobzpowoduchorobyZas, enNieobecnosciTypy.Nieobzpowoduchoroby100Zas, enNieobecnosciTypy.Nieobzpowoduchoroby70Zas, enNieobecnosciTypy.Nieobecnoscizpowoduchoroby
                    Ret.ChoroboweZ += Dni
                Case enNieobecnosciTypy.Urlopmacierzynski, enNieobecnosciTypy.UrlopMacierzynskiZas, enNieobecnosciTypy.UrlopMacierzynski80, enNieobecnosciTypy.UrlopMacierzynskiZas80
                    Ret.Macierzynskie += Dni
                Case enNieobecnosciTypy.UrlopMacierzynskiDodatkowy, enNieobecnosciTypy.DodatkowyUrlopMacierzynskiZas, enNieobecnosciTypy.UrlopMacierzynskiDod80, enNieobecnosciTypy.DodatkowyUrlopMacierzynskiZas80
                    Ret.MacierzynskieDod += Dni
                Case enNieobecnosciTypy.UrlopOjcowski, enNieobecnosciTypy.UrlopOjcowskiZas
                    Ret.MacierzynskieOjcowskie += Dni
                Case enNieobecnosciTypy.Urlopopiekunczy
                    Ret.Opiekuncze += Dni
                Case enNieobecnosciTypy.UrlopopiekunczyCzlonek
                    Ret.OpiekunczeRodz += Dni
                Case enNieobecnosciTypy.Okresrehabilitacyjny, enNieobecnosciTypy.Okresrehabilitacyjny100, enNieobecnosciTypy.Okresrehabilitacyjny90
                    Ret.Rehabilitacyjne += Dni
                Case enNieobecnosciTypy.UrlopRodzicielski60, enNieobecnosciTypy.UrlopRodzicielskiZas60, enNieobecnosciTypy.UrlopRodzicielski80, enNieobecnosciTypy.UrlopRodzicielskiZas80
                    Ret.Rodzicielski += Dni
                Case enNieobecnosciTypy.Urlopwychowawczy, enNieobecnosciTypy.UrlopwychowawczySamMat, enNieobecnosciTypy.NieplanowanyUrlopWychowawczy, enNieobecnosciTypy.UrlopWychowawczyCzesciowy
                    Ret.Wychowawcze += Dni
            End Select
        Next
        ' When counting from absences, the flag is True only if at least one day was counted. An
        ' all-zero stored row still sets it to True.
        Ret.SaDniZasilkowe = Ret.ChoroboweW + Ret.ChoroboweZ + Ret.Macierzynskie + Ret.MacierzynskieDod + Ret.MacierzynskieOjcowskie + Ret.Opiekuncze + Ret.OpiekunczeRodz + Ret.Rehabilitacyjne + Ret.Rodzicielski + Ret.Wychowawcze > 0
        Return Ret
    End Function

#End Region

#Region "Nadgodziny"

    ''' <summary>
    ''' Warns when the overtime of the year (obecnosci.nadgodziny0..3) goes above the employee's
    ''' yearly limit (pracownicy.limitnadgodzin; 0 or empty: no limit). Returns True when above.
    ''' </summary>
    Public Function TestNadgodzin(ByVal PracID As Long, ByVal Rok As Integer) As Boolean
        ' A missing employee row, or a limit of 0, negative or null, ends the check with False
        ' before any attendance is read.
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT limitnadgodzin FROM pracownicy WHERE id=@id", LogicSql.P("@id", PracID))
        If DT.Rows.Count = 0 Then Return False
        Dim Limit As Decimal = CDec(ADONET.CorrectNull(DT.Rows(0)(0), 0))
        If Limit <= 0 Then Return False
        Dim Obecnosc As StructObecnoscGodziny = ObecnoscGet(PracID, CLng(Rok))
        ' All four overtime buckets are summed regardless of their rate.
        Dim Nadgodziny As Decimal = Obecnosc.NadGodziny0 + Obecnosc.NadGodziny1 + Obecnosc.NadGodziny2 + Obecnosc.NadGodziny3
        ' Overtime exactly equal to the limit is not above it.
        If Nadgodziny <= Limit Then Return False
        Dim Pracownik As New Kadry.cPracownik(PracID)
        ' The dialog blocks until it is closed, so callers running without a user interface get a
        ' modal box here.
        MsgBox("Pracownik: " & Pracownik.Name & " przekroczył w roku " & Rok & " limit godzin nadliczbowych (" & Limit & "): " & Nadgodziny, MsgBoxStyle.Exclamation, "Nadgodziny")
        Return True
    End Function

#End Region

#Region "Urlopy"

    ''' <summary>
    ''' Annual leave of the year of NaDzien (Labour Code art. 154-155): 20 days with less than 10
    ''' years of service (school counted), 26 days from 10 years; for part time in proportion to
    ''' the etat, a started day counted whole. Someone hired or (DataZwolnienia, a simulation)
    ''' leaving within the year gets 1/12 for each month begun. Adds what is left from the year
    ''' before, takes the annual leave used in the year (working days) and stores the result in
    ''' urlopy. In hour mode the days become hours of the daily norm (8 h x etat). Returns the text
    ''' of the result, shown when ShowInfo.
    ''' </summary>
    Public Function UrlopOblicz(ByVal PracID As Long, ByVal NaDzien As Date, ByVal SystemGodzinowy As Boolean, ByVal ShowInfo As Boolean, ByVal DataZwolnienia As Date) As String
        ' A non-positive id returns an empty string with nothing stored or shown.
        If PracID <= 0 Then Return ""
        Dim Rok As Integer = NaDzien.Year
        ' StazOblicz runs before the employee object is created, so whatever it stores is in place
        ' when StazLat and StazSzkola are read below.
        Call New Kadry().StazOblicz(PracID, NaDzien)
        Dim Prac As New Kadry.cPracownik(PracID)
        Dim Etat As Decimal = EtatPracownika(Prac)

        ' School years are added to the years of service before choosing 20 or 26 days.
        Dim StazLat As Decimal = Prac.StazLat + Prac.StazSzkola
        Dim Wymiar As Decimal = UrlopWymiar(StazLat, Etat)

        ' Months run from the hiring month when hired in Rok, and to the leaving month when
        ' leaving in Rok. Example: hired 15 Apr, no leaving, gives 9 months; 20 days gives
        ' Ceiling(20*9/12) = 15. Math.Max stops a leaving month before the hiring month from
        ' giving a negative count.
        Dim MiesOd As Integer = 1, MiesDo As Integer = 12
        Dim Przyjety As Date = Prac.DataZatrudnienia
        If Przyjety.Year = Rok Then MiesOd = Przyjety.Month
        Dim Zwolniony As Date = DataZwolnienia
        ' With no simulated date, the stored datazwolnienia is used. Date.MinValue means the
        ' employee is not leaving.
        If Zwolniony = Date.MinValue Then Zwolniony = Prac("datazwolnienia", Date.MinValue)
        If Zwolniony <> Date.MinValue AndAlso Zwolniony.Year = Rok Then MiesDo = Zwolniony.Month
        Dim Nalezny As Decimal = UrlopProporcjonalny(Wymiar, Math.Max(0, MiesDo - MiesOd + 1))

        Dim ZZeszlego As Decimal = 0
        ' What is left from the previous year is carried over only when that year's urlopy row is
        ' marked as calculated; otherwise it is 0.
        Dim Poprzedni As structUrlop = UrlopyGetDni(PracID, Rok - 1)
        If Poprzedni.IsObliczony Then ZZeszlego = Poprzedni.Pozostalo

        Dim Wykorzystane As Decimal = 0
        ' Annual and on-demand leave are clipped to the year and counted in calendar working days.
        ' When the calendar gives 0, for example for an employee with no calendar, the stored
        ' dninbr of the whole absence is used instead, unclipped.
        For Each R As DataRow In NieobecnosciWOkresie(PracID, DateSerial(Rok, 1, 1), DateSerial(Rok, 12, 31), SqlTypy(New enNieobecnosciTypy() {enNieobecnosciTypy.UrlopWypoczynkowy, enNieobecnosciTypy.UrlopNaZadanie})).Rows
            Dim Od As Date = IIf(CDate(R("data_od")).Year < Rok, DateSerial(Rok, 1, 1), R("data_od"))
            Dim DoDnia As Date = IIf(CDate(R("data_do")).Year > Rok, DateSerial(Rok, 12, 31), R("data_do"))
            Dim DniRob As Integer = PoliczDniRobocze(PracID, Od, DoDnia)
            If DniRob = 0 Then DniRob = CInt(ADONET.CorrectNull(R("dninbr"), 0))
            Wykorzystane += DniRob
        Next

        ' In hour mode a day is 8 hours times the etat. Example: etat 0.5 gives 4 h, so 10 days
        ' due becomes 40 h. ZZeszlego is taken as stored in the previous year's row and is not
        ' scaled.
        Dim Norma As Decimal = 1
        If SystemGodzinowy Then Norma = 8D * Etat
        Nalezny *= Norma : Wykorzystane *= Norma
        Dim Razem As Decimal = Nalezny + ZZeszlego
        Dim Pozostalo As Decimal = Razem - Wykorzystane

        ' A simulated leaving date changes nothing in urlopy. Otherwise the row keyed by prac_id
        ' and rok_id is inserted or updated with the same parameter set.
        If DataZwolnienia = Date.MinValue Then
            Dim Params() As SqlParameter = {LogicSql.P("@id", PracID), LogicSql.P("@rok", Rok), LogicSql.P("@nal", Nalezny), LogicSql.P("@zz", ZZeszlego), _
                                            LogicSql.P("@raz", Razem), LogicSql.P("@wyk", Wykorzystane), LogicSql.P("@poz", Pozostalo)}
            If LogicSql.Query(ConnectionString, "SELECT prac_id FROM urlopy WHERE prac_id=@id and rok_id=@rok", LogicSql.P("@id", PracID), LogicSql.P("@rok", Rok)).Rows.Count = 0 Then
                LogicSql.Execute(ConnectionString, "INSERT INTO urlopy (prac_id,rok_id,nalezny,z_zeszlego,razem_nalezny,wykorzystane,pozostalo) VALUES (@id,@rok,@nal,@zz,@raz,@wyk,@poz)", Params)
            Else
                LogicSql.Execute(ConnectionString, "UPDATE urlopy SET nalezny=@nal,z_zeszlego=@zz,razem_nalezny=@raz,wykorzystane=@wyk,pozostalo=@poz WHERE prac_id=@id and rok_id=@rok", Params)
            End If
        End If

        ' The unit in the text follows SystemGodzinowy, matching the scaling above.
        Dim Jedn As String = IIf(SystemGodzinowy, " godz.", " dni")
        Dim Msg As String = "Pracownik: " & Prac.Name & vbCrLf & "Urlop należny w roku " & Rok & ": " & Nalezny & Jedn & vbCrLf & _
            "Z zeszłego roku: " & ZZeszlego & Jedn & vbCrLf & "Razem: " & Razem & Jedn & vbCrLf & _
            "Wykorzystany: " & Wykorzystane & Jedn & vbCrLf & "Pozostało: " & Pozostalo & Jedn
        If ShowInfo Then MsgBox(Msg, MsgBoxStyle.Information, "Urlop")
        Return Msg
    End Function

    ''' <summary>20 days below 10 years of service, 26 from 10; part time in proportion, a started day whole.</summary>
    Public Shared Function UrlopWymiar(ByVal StazLat As Decimal, ByVal Etat As Decimal) As Decimal
        ' Example: 12 years of service and etat 0.75 gives 26 * 0.75 = 19.5, rounded up to 20. An
        ' etat of 0 or below, or 1 and above, gets the full number.
        Dim Pelny As Decimal = IIf(StazLat >= 10, 26D, 20D)
        If Etat <= 0 OrElse Etat >= 1 Then Return Pelny
        Return Math.Ceiling(Pelny * Etat)
    End Function

    ''' <summary>1/12 of the leave for each month, a started day counted whole.</summary>
    Public Shared Function UrlopProporcjonalny(ByVal Wymiar As Decimal, ByVal Miesiecy As Integer) As Decimal
        ' 12 or more months give the full leave, and 0 months give 0. Example: 26 days and 5
        ' months gives Ceiling(10.83) = 11.
        If Miesiecy >= 12 Then Return Wymiar
        Return Math.Ceiling(Wymiar * Miesiecy / 12D)
    End Function

    ''' <summary>etat / etat1 of the employee (1 when not set).</summary>
    Private Shared Function EtatPracownika(ByVal Prac As Kadry.cPracownik) As Decimal
        ' etat and etat1 are read through Val, so text that is not a number becomes 0. Example:
        ' etat 1 and etat1 2 give 0.5. A zero or negative part falls back to full time, 1.
        Dim Licznik As Decimal = CDec(Val(Prac("etat", 1)))
        Dim Mianownik As Decimal = CDec(Val(Prac("etat1", 1)))
        If Licznik <= 0 OrElse Mianownik <= 0 Then Return 1
        Return Licznik / Mianownik
    End Function

#End Region

#Region "Składniki obecności i urlopu (kolumny list płac)"

    ''' <summary>The items of attendance and leave that a pay list column can show.</summary>
    Public Function ObecSkladnikiGetDT() As DataTable
        ' Ids are the 1-based positions in Nazwy. Inserting a name anywhere but the end shifts the
        ' ids that ObecSkladnikiGetValue's fixed cases expect.
        Dim DT As New DataTable("obecskladniki")
        DT.Columns.Add("id", GetType(Integer))
        DT.Columns.Add("name", GetType(String))
        Dim Nazwy() As String = {"Godziny normalne", "Nadgodziny 0%", "Nadgodziny 50%", "Nadgodziny 100%", "Nadgodziny 200%", "Godziny nocne", "Godziny razem", _
                                 "Dni przepracowane", "Godziny odpracowane", "Urlop należny", "Urlop z zeszłego roku", "Urlop razem należny", "Urlop wykorzystany", "Urlop pozostały"}
        For I As Integer = 0 To Nazwy.Length - 1
            DT.Rows.Add(I + 1, Nazwy(I))
        Next
        Return DT
    End Function

    Public Function ObecSkladnikiGetName(ByVal ID As Integer) As String
        ' The table is rebuilt on every call. An unknown id gives an empty string.
        For Each R As DataRow In ObecSkladnikiGetDT.Rows
            If CInt(R(0)) = ID Then Return R(1)
        Next
        Return ""
    End Function

    Public Function ObecSkladnikiGetValue(ByVal PracID As Long, ByVal ID As Integer, ByVal Rok As Integer, ByVal Mies As Integer, ByVal SystemGodzinowy As Boolean) As Decimal
        ' Ids up to 9, including 0 and negatives, come from the month's attendance and return 0
        ' when unmatched. Ids 10-14 come from the year's urlopy row, and Mies is not used for
        ' them. Any other id returns 0.
        If ID <= 9 Then
            Dim O As StructObecnoscGodziny = ObecnoscGet(PracID, Mies, Rok)
            Select Case ID
                Case 1 : Return O.GodzinyNormalne
                Case 2 : Return O.NadGodziny0
                Case 3 : Return O.NadGodziny1
                Case 4 : Return O.NadGodziny2
                Case 5 : Return O.NadGodziny3
                Case 6 : Return O.GodzinyNocne
                Case 7 : Return O.GodzinyRazem
                Case 8 : Return O.DniPrzepracowane
                Case 9 : Return O.GodzinyOdpracowaniaWyjsc
            End Select
            Return 0
        End If
        Dim U As structUrlop = UrlopyGetDni(PracID, Rok)
        Select Case ID
            Case 10 : Return U.Nalezny
            Case 11 : Return U.Z_zeszlego
            Case 12 : Return U.RazemNalezny
            Case 13 : Return U.Wykorzystane
            Case 14 : Return U.Pozostalo
        End Select
        Return 0
    End Function

#End Region

End Class
