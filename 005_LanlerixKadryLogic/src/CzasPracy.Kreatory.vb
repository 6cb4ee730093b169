Imports System.Data.SqlClient
Imports Lanlerix.Common

''' <summary>
''' The steps of the working-time wizards: calendars and public holidays, leave granted and
''' planned, overtime over a period, and the look-ups the pay and certificate screens make.
''' </summary>
Partial Public Class CzasPracy

#Region "Kalendarze i święta"

    ''' <summary>The week of each scheme of the start wizard (Monday first): five days of 8, 4, 6, 2, 7 or 3.5 hours.</summary>
    Public Function KalendarzSchematTygodnia(ByVal Schemat As Integer) As Decimal()
        Dim Godziny() As Decimal = {8D, 4D, 6D, 2D, 7D, 3.5D}
        Dim G As Decimal = IIf(Schemat >= 0 AndAlso Schemat < Godziny.Length, Godziny(Math.Max(0, Math.Min(Schemat, Godziny.Length - 1))), 8D)
        Return New Decimal() {G, G, G, G, G, 0D, 0D}
    End Function

    ''' <summary>
    ''' A new calendar with the week of the scheme; Przypisz gives it to every employee (kal_id).
    ''' The holidays of Rok are the common exceptions (WolneWKalendarzuSet); a year no date has (an
    ''' empty one, 0) adds none. Returns the new id.
    ''' </summary>
    Public Function KalendarzCreate(ByVal Nazwa As String, ByVal Rok As Integer, ByVal Schemat As Integer, ByVal Przypisz As Boolean) As Long
        Dim G() As Decimal = KalendarzSchematTygodnia(Schemat)
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "INSERT INTO kalendarz (nazwa,g1,g2,g3,g4,g5,g6,g7) VALUES (@n,@g1,@g2,@g3,@g4,@g5,@g6,@g7); SELECT SCOPE_IDENTITY() AS ID", _
            LogicSql.P("@n", Nazwa), LogicSql.P("@g1", G(0)), LogicSql.P("@g2", G(1)), LogicSql.P("@g3", G(2)), LogicSql.P("@g4", G(3)), LogicSql.P("@g5", G(4)), LogicSql.P("@g6", G(5)), LogicSql.P("@g7", G(6)))
        If DT.Rows.Count = 0 Then Return 0
        Dim ID As Long = CLng(ADONET.CorrectNull(DT.Rows(0)(0), 0))
        If ID > 0 AndAlso Rok > 0 AndAlso Rok < 10000 Then WolneWKalendarzuSet(0, Rok)
        If ID > 0 AndAlso Przypisz Then SetKalID(enTypWyboruOsoby.Wszyscy, 0, ID)
        Return ID
    End Function

    ''' <summary>A copy of a calendar (its week and its own exceptions) under a new name.</summary>
    Public Function KalendarzCreateCopy(ByVal KalID As Long, ByVal Nazwa As String) As Long
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "INSERT INTO kalendarz (nazwa,g1,g2,g3,g4,g5,g6,g7) SELECT @n,g1,g2,g3,g4,g5,g6,g7 FROM kalendarz WHERE id=@id; SELECT SCOPE_IDENTITY() AS ID", _
            LogicSql.P("@n", Nazwa), LogicSql.P("@id", KalID))
        If DT.Rows.Count = 0 Then Return 0
        Dim ID As Long = CLng(ADONET.CorrectNull(DT.Rows(0)(0), 0))
        If ID > 0 Then LogicSql.Execute(ConnectionString, "INSERT INTO kalendarzwyjatki (kal_id,data,nazwa,g) SELECT @nowy,data,nazwa,g FROM kalendarzwyjatki WHERE kal_id=@id", LogicSql.P("@nowy", ID), LogicSql.P("@id", KalID))
        Return ID
    End Function

    ''' <summary>Easter Sunday of the year (the Gregorian computus).</summary>
    Public Shared Function Wielkanoc(ByVal Rok As Integer) As Date
        Dim a As Integer = Rok Mod 19, b As Integer = Rok \ 100, c As Integer = Rok Mod 100
        Dim d As Integer = b \ 4, e As Integer = b Mod 4, f As Integer = (b + 8) \ 25
        Dim g As Integer = (b - f + 1) \ 3, h As Integer = (19 * a + b - d - g + 15) Mod 30
        Dim i As Integer = c \ 4, k As Integer = c Mod 4, l As Integer = (32 + 2 * e + 2 * i - h - k) Mod 7
        Dim m As Integer = (a + 11 * h + 22 * l) \ 451
        Dim Miesiac As Integer = (h + l - 7 * m + 114) \ 31, Dzien As Integer = ((h + l - 7 * m + 114) Mod 31) + 1
        Return New Date(Rok, Miesiac, Dzien)
    End Function

    ''' <summary>
    ''' The public holidays of Poland in the year (the act of 18 January 1951 as amended): New Year,
    ''' Epiphany (from 2011), Easter Sunday and Monday, 1 and 3 May, Pentecost, Corpus Christi,
    ''' 15 August, 1 and 11 November, Christmas Eve (from 2025), 25 and 26 December.
    ''' </summary>
    Public Shared Function SwietaUstawowe(ByVal Rok As Integer) As SortedList(Of Date, String)
        Dim S As New SortedList(Of Date, String)
        Dim W As Date = Wielkanoc(Rok)
        S.Add(New Date(Rok, 1, 1), "Nowy Rok")
        If Rok >= 2011 Then S.Add(New Date(Rok, 1, 6), "Trzech Króli")
        S.Add(W, "Wielkanoc")
        S.Add(W.AddDays(1), "Poniedziałek Wielkanocny")
        S.Add(New Date(Rok, 5, 1), "Święto Pracy")
        S.Add(New Date(Rok, 5, 3), "Święto Konstytucji 3 Maja")
        S.Add(W.AddDays(49), "Zielone Świątki")
        S.Add(W.AddDays(60), "Boże Ciało")
        S.Add(New Date(Rok, 8, 15), "Wniebowzięcie NMP")
        S.Add(New Date(Rok, 11, 1), "Wszystkich Świętych")
        S.Add(New Date(Rok, 11, 11), "Święto Niepodległości")
        If Rok >= 2025 Then S.Add(New Date(Rok, 12, 24), "Wigilia")
        S.Add(New Date(Rok, 12, 25), "Boże Narodzenie")
        S.Add(New Date(Rok, 12, 26), "Drugi dzień Bożego Narodzenia")
        Return S
    End Function

    ''' <summary>Writes the public holidays of Rok as free days (0 hours) of calendar KalID (0: of every calendar), once.</summary>
    Public Sub WolneWKalendarzuSet(ByVal KalID As Long, ByVal Rok As Integer)
        For Each Swieto As KeyValuePair(Of Date, String) In SwietaUstawowe(Rok)
            If LogicSql.Query(ConnectionString, "SELECT id FROM kalendarzwyjatki WHERE isnull(kal_id,0)=@kal and data=@d", LogicSql.P("@kal", KalID), LogicSql.P("@d", Swieto.Key)).Rows.Count = 0 Then
                LogicSql.Execute(ConnectionString, "INSERT INTO kalendarzwyjatki (kal_id,data,nazwa,g) VALUES (@kal,@d,@n,0)", LogicSql.P("@kal", KalID), LogicSql.P("@d", Swieto.Key), LogicSql.P("@n", Swieto.Value))
            End If
        Next
    End Sub

    ''' <summary>Whether the public holidays of the year are already in the common exceptions.</summary>
    Public Function isSwietaStandardowe(ByVal Rok As Integer) As Boolean
        For Each Swieto As Date In SwietaUstawowe(Rok).Keys
            If LogicSql.Query(ConnectionString, "SELECT id FROM kalendarzwyjatki WHERE isnull(kal_id,0)=0 and data=@d", LogicSql.P("@d", Swieto)).Rows.Count = 0 Then Return False
        Next
        Return True
    End Function

    ''' <summary>The yearly overtime limit (pracownicy.limitnadgodzin) of the persons chosen.</summary>
    Public Sub SetLimitNagdzin(ByVal OsobaTyp As enTypWyboruOsoby, ByVal GroupPracID As Long, ByVal Limit As Decimal)
        Select Case OsobaTyp
            Case enTypWyboruOsoby.Jeden
                LogicSql.Execute(ConnectionString, "UPDATE pracownicy SET limitnadgodzin=@l WHERE id=@id", LogicSql.P("@l", Limit), LogicSql.P("@id", GroupPracID))
            Case enTypWyboruOsoby.Grupa
                Dim Kd As New Kadry
                LogicSql.Execute(ConnectionString, "UPDATE pracownicy SET limitnadgodzin=@l WHERE id IN (" & Kd.GetSqlPracownicyIDFromGroup(GroupPracID) & ")", LogicSql.P("@l", Limit))
            Case Else
                LogicSql.Execute(ConnectionString, "UPDATE pracownicy SET limitnadgodzin=@l", LogicSql.P("@l", Limit))
        End Select
    End Sub

#End Region

#Region "Czas pracy - pomocnicze"

    ''' <summary>The employee's daily working time: dziennanormaczp, else 8 hours times the etat.</summary>
    Public Function DziennaNormaCzasuPracy(ByVal PracID As Long) As Decimal
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT dziennanormaczp,etat,etat1 FROM pracownicy WHERE id=@id", LogicSql.P("@id", PracID))
        If DT.Rows.Count = 0 Then Return 0
        Dim Norma As Decimal = CDec(ADONET.CorrectNull(DT.Rows(0)("dziennanormaczp"), 0))
        If Norma > 0 Then Return Norma
        Return 8D * Kadry.EtatZWiersza(DT.Rows(0))
    End Function

    ''' <summary>The overtime (0-3) of the IleMies months before Rok/Mies, added up.</summary>
    Public Function NadgodzinyWOkresie(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer, ByVal IleMies As Integer, ByVal SystemGodzinowy As Boolean) As Decimal
        Dim Suma As Decimal = 0
        Dim Pierwszy As Date = DateSerial(Rok, Mies, 1)
        For I As Integer = 1 To IleMies
            Dim D As Date = Pierwszy.AddMonths(-I)
            Dim O As StructObecnoscGodziny = ObecnoscGet(PracID, D.Month, D.Year)
            For Each G As Decimal In New Decimal() {O.NadGodziny0, O.NadGodziny1, O.NadGodziny2, O.NadGodziny3}
                Suma = IIf(SystemGodzinowy, DodajGodziny(Suma, G), Suma + G)
            Next
        Next
        Return Suma
    End Function

    ''' <summary>Whether the month holds a correction of a benefit paid earlier (the Wyrownanie types).</summary>
    Public Function NiebecnosciWyrownaniawMiesiacuIS(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer) As Boolean
        Dim Typy() As enNieobecnosciTypy = {enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiego, enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiegoDod, enNieobecnosciTypy.WyrownanieZasilkuMacierzynksiegoDod80, _
            enNieobecnosciTypy.WyrownanieZasilkuRodzicielskiegoDod60, enNieobecnosciTypy.WyrownanieZasilkuRodzicielskiegoDod80, enNieobecnosciTypy.WyrownanieZasilkuOjcowskiego, enNieobecnosciTypy.WyrownanieZasilkuOpiekunczego, _
            enNieobecnosciTypy.WyrownanieZasilkuChorobowegoUbezpChor, enNieobecnosciTypy.WyrownanieZasilkuChorobowegoUbezpWyp, enNieobecnosciTypy.WyrownanieSwiadczeniaRehabUbezpChor, _
            enNieobecnosciTypy.WyrownanieSwiadczeniaRehabUbezpWyp, enNieobecnosciTypy.WyrownanieWynChorSrPrac}
        Return NieobecnosciCzasDniWOkresie(PracID, DateSerial(Rok, Mies, 1), DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies)), False, Typy, False) > 0
    End Function

    ''' <summary>Whether an absence of the type is paid (platna_rok/platna_mies) in the month.</summary>
    Public Function NieobecnosciwMiesiacuPlatnaIS(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer, ByVal Typ As enNieobecnosciTypy) As Boolean
        Return LogicSql.Query(ConnectionString, "SELECT id FROM nieobecnosci WHERE prac_id=@id and platna_rok=@r and platna_mies=@m" & SqlTypy(enGrupyNieobecnosci.NieUwzgledniaj, Typ), _
            LogicSql.P("@id", PracID), LogicSql.P("@r", Rok), LogicSql.P("@m", Mies)).Rows.Count > 0
    End Function

    ''' <summary>The start of the latest absence of the types begun by Data (Nothing when none).</summary>
    Public Function NieobecnoscZnajdzOstatnia(ByVal PracID As Long, ByVal Data As Date, ByVal Typy() As enNieobecnosciTypy) As Date
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "SELECT TOP 1 data_od FROM nieobecnosci WHERE prac_id=@id and data_od<=@d" & SqlTypy(Typy) & " ORDER BY data_od DESC", LogicSql.P("@id", PracID), LogicSql.P("@d", Data.Date))
        If DT.Rows.Count = 0 Then Return Nothing
        Return CDate(DT.Rows(0)(0))
    End Function

    ''' <summary>
    ''' The absences of a type (or group) within Od..Do added up: calendar and working days and the
    ''' working hours within the range (by the employee's calendar); ID and dates of the first one.
''' KodNieobecnosci, when given, keeps only the absences of that ZUS absence code (e.g. "331").
    ''' </summary>
    Public Function NieobecnosciGet(ByVal PracID As Long, ByVal Od As Date, ByVal DoDnia As Date, ByVal Grupa As enGrupyNieobecnosci, ByVal Typ As enNieobecnosciTypy, ByVal KodNieobecnosci As String, Optional ByVal SystemGodzinowy As Boolean = False) As structNieobecnosc
        Dim Ret As New structNieobecnosc
        Ret.Typ = Typ : Ret.Symbol = SymbolNieobecnosci(Typ)
        For Each R As DataRow In NieobecnosciWOkresie(PracID, Od, DoDnia, SqlTypy(Grupa, Typ), "", KodNieobecnosci).Rows
            Dim N As structNieobecnosc = NieobecnoscFromRow(R)
            If Ret.ID = 0 Then Ret.ID = N.ID : Ret.PracID = N.PracID : Ret.DataOd = N.DataOd : Ret.KodNieobecnosci = N.KodNieobecnosci : Ret.KodChoroby = N.KodChoroby
            Ret.DataDo = N.DataDo
            Dim POd As Date = IIf(N.DataOd < Od, Od, N.DataOd), PDo As Date = IIf(N.DataDo > DoDnia, DoDnia, N.DataDo)
            Ret.DniNieobecnosci += DniWspolne(N.DataOd, N.DataDo, Od, DoDnia)
            Ret.DniNieobecnosciRobocze += PoliczDniRobocze(PracID, POd, PDo)
            Ret.GodzinyNieobecnosciRobocze = Dodaj(Ret.GodzinyNieobecnosciRobocze, PoliczGodzinyRoboczeBezPytania(PracID, POd, PDo, SystemGodzinowy), SystemGodzinowy)
        Next
        Return Ret
    End Function

    ''' <summary>The same for the month Mies of Rok.</summary>
    Public Function NieobecnosciGet(ByVal PracID As Long, ByVal Rok As Integer, ByVal Mies As Integer, ByVal Grupa As enGrupyNieobecnosci, ByVal Typ As enNieobecnosciTypy, ByVal KodNieobecnosci As String, Optional ByVal SystemGodzinowy As Boolean = False) As structNieobecnosc
        Dim Ret As structNieobecnosc = NieobecnosciGet(PracID, DateSerial(Rok, Mies, 1), DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies)), Grupa, Typ, KodNieobecnosci, SystemGodzinowy)
        Dim Sql As String = "SELECT data_od,data_do FROM nieobecnosci WHERE prac_id=@id and platna_rok=@r and platna_mies=@m and data_od<=@od" & SqlTypy(Grupa, Typ)
        If KodNieobecnosci <> "" Then Sql &= " and kodnieobecnosci=@kod"
        For Each R As DataRow In LogicSql.Query(ConnectionString, Sql, LogicSql.P("@id", PracID), LogicSql.P("@r", Rok), LogicSql.P("@m", Mies), LogicSql.P("@od", DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies))), LogicSql.P("@kod", KodNieobecnosci)).Rows
            Dim DoDnia As Date = CDate(R("data_do"))
            If DoDnia > DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies)) Then DoDnia = DateSerial(Rok, Mies, Date.DaysInMonth(Rok, Mies))
            Ret.DniNieobecnosciOpoznione += DniWspolne(CDate(R("data_od")), DoDnia, CDate(R("data_od")), DoDnia)
        Next
        Return Ret
    End Function

#End Region

#Region "Urlopy - kreator"

    ''' <summary>Adds an absence row; returns its id (0 when it could not be written).</summary>
    Private Function NieobecnoscDodaj(ByVal PracID As Long, ByVal Typ As enNieobecnosciTypy, ByVal Od As Date, ByVal DoDnia As Date, ByVal SystemGodzinowy As Boolean) As Integer
        Dim Dni As Integer = DniWspolne(Od, DoDnia, Od, DoDnia)
        Dim DniRob As Integer = PoliczDniRobocze(PracID, Od, DoDnia)
        Dim Godz As Decimal = PoliczGodzinyRoboczeBezPytania(PracID, Od, DoDnia, SystemGodzinowy)
        Dim DT As DataTable = LogicSql.Query(ConnectionString, "INSERT INTO nieobecnosci (prac_id,typ,dec_typ,data_od,data_do,rok_id,mies_id,platna_rok,platna_mies,dninb,dninbr,godzinnbr) VALUES (@p,@t,0,@od,@do,@r,@m,@r,@m,@dni,@dnir,@godz); SELECT SCOPE_IDENTITY() AS ID", _
            LogicSql.P("@p", PracID), LogicSql.P("@t", CInt(Typ)), LogicSql.P("@od", Od.Date), LogicSql.P("@do", DoDnia.Date), LogicSql.P("@r", Od.Year), LogicSql.P("@m", Od.Month), _
            LogicSql.P("@dni", Dni), LogicSql.P("@dnir", DniRob), LogicSql.P("@godz", Godz))
        If DT.Rows.Count = 0 Then Return 0
        Return CInt(ADONET.CorrectNull(DT.Rows(0)(0), 0))
    End Function

    ''' <summary>
    ''' Grants annual leave Od..Do: refused (0) when it overlaps another absence or is longer than
    ''' the leave left for the year (after recalculation); otherwise the absence's id, and the
    ''' leave of the year is recalculated.
    ''' </summary>
    Public Function UrlopUdziel(ByVal PracID As Long, ByVal Rok As Integer, ByVal Od As Date, ByVal DoDnia As Date, ByVal SystemGodzinowy As Boolean) As Integer
        If DoDnia < Od Then Return 0
        If NieobecnosciWOkresie(PracID, Od, DoDnia, "").Rows.Count > 0 Then
            MsgBox("W okresie " & Od.ToShortDateString & " - " & DoDnia.ToShortDateString & " pracownik ma już nieobecność.", MsgBoxStyle.Exclamation, "Urlop")
            Return 0
        End If
        UrlopOblicz(PracID, DateSerial(Rok, 12, 31), SystemGodzinowy, False, Date.MinValue)
        Dim U As structUrlop = UrlopyGetDni(PracID, Rok)
        Dim Potrzeba As Decimal = PoliczDniRobocze(PracID, Od, DoDnia)
        If SystemGodzinowy Then Potrzeba = PoliczGodzinyRoboczeBezPytania(PracID, Od, DoDnia, True)
        If U.IsObliczony AndAlso Potrzeba > U.Pozostalo Then
            MsgBox("Urlop " & Potrzeba & " przekracza urlop pozostały (" & U.Pozostalo & ").", MsgBoxStyle.Exclamation, "Urlop")
            Return 0
        End If
        Dim ID As Integer = NieobecnoscDodaj(PracID, enNieobecnosciTypy.UrlopWypoczynkowy, Od, DoDnia, SystemGodzinowy)
        UrlopOblicz(PracID, DateSerial(Rok, 12, 31), SystemGodzinowy, False, Date.MinValue)
        Return ID
    End Function

    ''' <summary>Planned leave: recorded as an absence that keeps the attendance (see NieZmniejszaObecnosci).</summary>
    Public Function UrlopWypoczynkowyPlanowanyAdd(ByVal PracID As Long, ByVal Rok As Integer, ByVal Od As Date, ByVal DoDnia As Date, ByVal SystemGodzinowy As Boolean) As Integer
        If DoDnia < Od Then Return 0
        Return NieobecnoscDodaj(PracID, enNieobecnosciTypy.UrlopWypoczynkowyPlanowany, Od, DoDnia, SystemGodzinowy)
    End Function

    ''' <summary>Makes sure the year's leave row exists.</summary>
    Private Sub UrlopWiersz(ByVal PracID As Long, ByVal Rok As Integer)
        If LogicSql.Query(ConnectionString, "SELECT prac_id FROM urlopy WHERE prac_id=@id and rok_id=@rok", LogicSql.P("@id", PracID), LogicSql.P("@rok", Rok)).Rows.Count = 0 Then
            LogicSql.Execute(ConnectionString, "INSERT INTO urlopy (prac_id,rok_id,nalezny,z_zeszlego,razem_nalezny,wykorzystane,pozostalo) VALUES (@id,@rok,0,0,0,0,0)", LogicSql.P("@id", PracID), LogicSql.P("@rok", Rok))
        End If
    End Sub

    ''' <summary>Additional (supplementary) leave of the year from DataOd: IloscDni days, hours of the daily norm in hour mode.</summary>
    Public Sub UrlopDodatkowyAdd(ByVal PracID As Long, ByVal Rok As Integer, ByVal DataOd As Date, ByVal IloscDni As Decimal, ByVal SystemGodzinowy As Boolean)
        UrlopWiersz(PracID, Rok)
        Dim Ilosc As Decimal = IloscDni
        If SystemGodzinowy Then Ilosc = IloscDni * DziennaNormaCzasuPracy(PracID)
        LogicSql.Execute(ConnectionString, "UPDATE urlopy SET urlopuzupelniajacy=@u,urlopuzupelniajacyod=@od WHERE prac_id=@id and rok_id=@rok", _
            LogicSql.P("@u", Ilosc), LogicSql.P("@od", DataOd.Date), LogicSql.P("@id", PracID), LogicSql.P("@rok", Rok))
    End Sub

    ''' <summary>The days of child-care leave for a parent (art. 188 of the Labour Code) due in the year.</summary>
    Public Sub UrlopMatkiAdd(ByVal PracID As Long, ByVal Rok As Integer, ByVal IloscDni As Integer)
        UrlopWiersz(PracID, Rok)
        LogicSql.Execute(ConnectionString, "UPDATE urlopy SET dziendladziecka_nalezny=@n WHERE prac_id=@id and rok_id=@rok", LogicSql.P("@n", IloscDni), LogicSql.P("@id", PracID), LogicSql.P("@rok", Rok))
    End Sub

#End Region

End Class
