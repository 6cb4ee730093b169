' Prints three HR documents for one employee on the Graphics surface that the base print classes
' pass to PrintTitle and PrintDetail: a monthly working-time record, a leave request and a yearly
' leave card. Each class lists its input keys in RequiredParameters and reads them back from
' Parameters while printing. Each detail section starts the same way: the employee block is drawn
' at y 20, and the cursor then moves 40 units down. After that, the monthly record and the leave
' card draw labelled frame groups row by row. Each row advances a y cursor through
' RamkaAddWysokosc, and each group is followed by a 10-unit gap. All figures come from a CzasPracy
' logic object that each class keeps for its lifetime.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry.Logic.Kadry
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Monthly working-time record. RequiredParameters lists pracid, miesiac and rok, but PrintDetail
''' also reads systemgodzinowy, which is not in that list.
''' </summary>
Public Class prCzasPracyKartoteka
    Inherits prHF_firma_Base

    ''' <summary>
    ''' One instance serves the calendar, attendance, absence and leave lookups of this report.
    ''' </summary>
    Private LogicCzasPracy As New CzasPracy

    Sub New()
        DocumentName = "Kartoteka czasu pracy"
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Dim Pars() As String = {"pracid", "miesiac", "rok"}
        Return Pars
    End Function

    Protected Overrides Sub PrintTitle(ByVal g As Graphics)
        MyBase.PrintTitle(g)
        ' The second title line is 'Za : ' followed by the month, a dash and the year, each
        ' exactly as held in Parameters.
        Dim Titles() As String = {"Kartoteka czasu pracy", "Za : " & Parameters("miesiac") & "-" & Parameters("rok")}
        ' The title is framed by two rules: one at the top edge and one at the title section's
        ' height. Changing that height therefore moves the lower rule with it.
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, Titles, 10)
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title), PageWidth, Me(enSections.Title))
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As Graphics)
        MyBase.PrintDetail(g)
        ' The typed declarations convert the parameter values implicitly, so each value must
        ' convert to Long, Integer or Boolean or the conversion throws.
        Dim PracID As Long = Parameters("pracid")
        Dim Mies As Integer = Parameters("miesiac")
        Dim Rok As Integer = Parameters("rok")
        Dim SystemGodzinowy As Boolean = Parameters("systemgodzinowy")

        ' The employee block starts 20 units down, and the body resumes 40 units below that point
        ' to leave room for it.
        Dim SY As Integer = 20

        KadryPracownik(g, PracID, SY)
        SY = SY + 40

        KartotekaCzasuPracyDetail(g, 10, SY, PracID, Mies, Rok, SystemGodzinowy)

    End Sub

    ''' <summary>
    ''' Draws six stacked groups for one employee: calendar, attendance, absences, seniority, leave
    ''' and benefit days. Drawing runs on SYT, a local copy of the start y, which each row and gap
    ''' moves down. The calendar, attendance and absence groups are queried per month. The leave and
    ''' benefit-day groups are queried by year only, so they cover the whole of Rok.
    ''' </summary>
    Public Sub KartotekaCzasuPracyDetail(ByVal G As Graphics, ByVal SX As Integer, ByRef SY As Integer, ByVal PracID As Long, ByVal Mies As Integer, ByVal Rok As Integer, ByVal SystemGodzinowy As Boolean)

        Dim XP1 As Integer = SX + 5 ' Pierwszy kafel
        Dim XP1_D As Integer = SX + 15 ' Pierwszy kafel data
        Dim XOp As Integer = SX + 300

        Dim W As Integer = 310
        Dim ZX As Integer = XP1 - 5

        Dim X() As Integer

        ' The calendar is found through the calendar id assigned to the employee and then filled
        ' for the month. SystemGodzinowy is passed on to that lookup.
        Dim KalID As Long = LogicCzasPracy.GetPracKalId(PracID)
        Dim Kalendarz As CzasPracy.structKalendarz = LogicCzasPracy.KalendarzGet(KalID, Mies, Rok, SystemGodzinowy)

        Dim SYT As Integer = SY

        'Print Kalendarz

        X = New Integer() {0, 120, 200, 320, 400, 520, 600}

        ' The frame's row count is one more than the data rows drawn beneath it: four here for
        ' three rows. Every group in this file follows the same pattern, so adding a row means
        ' raising the count too.
        RamkiGrupujace(G, 1, "KALENDARZ", SYT, enRamkiIloscWierszy.Wiersze4, X(6))

        RamkaPodwojna(G, "Nazwa", Kalendarz.NazwaKalendarza, X(0), X(1), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)
        RamkaPodwojna(G, "Dni kalendarzowe", Kalendarz.DniKalendarzowe, X(0), X(1), X(2), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Dni świąteczne", Kalendarz.DniWolne, X(2), X(3), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)
        RamkaPodwojna(G, "Dni robocze", Kalendarz.DniRobocze, X(0), X(1), X(2), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Godziny robocze", Kalendarz.GodzinyRobocze, X(2), X(3), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)

        SYT = SYT + 10

        ' Attendance is fetched for the month only; the calendar's hour system flag is not passed
        ' here.
        Dim Obecn As CzasPracy.StructObecnoscGodziny = LogicCzasPracy.ObecnoscGet(PracID, Mies, Rok)

        RamkiGrupujace(G, 2, "OBECNOŚCI", SYT, enRamkiIloscWierszy.Wiersze5, X(6))

        ' The wider label span (X(0) to X(2)) holds the day and hour totals on the left, while the
        ' overtime buckets by rate sit on the right. Both sides share a row before SYT advances.
        RamkaPodwojna(G, "Dni przepracowane", Obecn.DniPrzepracowane, X(0), X(2), X(3), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Nadgodziny 0%", Obecn.NadGodziny0, X(3), X(5), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)
        RamkaPodwojna(G, "Godziny przepracowane razem", Obecn.GodzinyRazem, X(0), X(2), X(3), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Nadgodziny 50%", Obecn.NadGodziny1, X(3), X(5), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)
        RamkaPodwojna(G, "Godziny normatywne", Obecn.GodzinyNormalne, X(0), X(2), X(3), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Nadgodziny 100%", Obecn.NadGodziny2, X(3), X(5), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)
        RamkaPodwojna(G, "Godziny nocne", Obecn.GodzinyNocne, X(0), X(2), X(3), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Nadgodziny (200%)", Obecn.NadGodziny3, X(3), X(5), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)

        'Opis

        SYT = SYT + 10

        ' Sick-type days are the sum of six absence types for the month. For example, 3 days of
        ' the first type plus 2 days of the employer-paid type gives 5.
        Dim Chorobowe As Integer = 0
        Chorobowe = Chorobowe + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Chorobowe)
        Chorobowe = Chorobowe + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Macierzynskie)
        Chorobowe = Chorobowe + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.OplataZPrzerwy)
        Chorobowe = Chorobowe + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.OpiekaNadDzieckiemZasilek)
        Chorobowe = Chorobowe + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.ChorobowePlatnePrzezPracodawce)
        Chorobowe = Chorobowe + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.PlatnaNieobecnoscWczasieOpiekiNadDzieckiem)

        ' Every category below is a running sum of per-type day counts. Moving a type to another
        ' printed category only means moving its call.
        Dim Urlop As Integer = 0
        Urlop = Urlop + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Urlopy)

        ' Four leave types are added into the one full-width row labelled for childcare and
        ' maternity leave.
        Dim UrlopyLopDzieckiem As Integer = 0
        UrlopyLopDzieckiem = UrlopyLopDzieckiem + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.UrlopBezplatny)
        UrlopyLopDzieckiem = UrlopyLopDzieckiem + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.UrlopWychowawczy)
        UrlopyLopDzieckiem = UrlopyLopDzieckiem + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.UrlopMacierzynski)
        UrlopyLopDzieckiem = UrlopyLopDzieckiem + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Wychowawcze)

        Dim Uspraw As Integer = 0
        Uspraw = Uspraw + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.ZwolnieniaOkolicznosciowe)
        Uspraw = Uspraw + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.NZwolnienieZOpieki)
        Uspraw = Uspraw + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.KsiazeczkaLekarska)

        Dim Nieusprawiedliwione As Integer = 0
        Nieusprawiedliwione = Nieusprawiedliwione + LogicCzasPracy.NieobecnosciwMiesiacuDni(PracID, Rok, Mies, CzasPracy.enNieobecnosciTypy.Nieobecnosc)

        RamkiGrupujace(G, 3, "NIEOBECNOŚCI", SYT, enRamkiIloscWierszy.Wiersze4, X(6))

        RamkaPodwojna(G, "Nieobecności chorobowe", Chorobowe, X(0), X(2), X(3), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Urlopy wypoczynkowe", Urlop, X(3), X(5), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)
        RamkaPodwojna(G, "Urlopy wychowawcze i macierz.", UrlopyLopDzieckiem, X(0), X(2), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)
        RamkaPodwojna(G, "Nieobecności usprawiedliwione", Uspraw, X(0), X(2), X(3), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Nieobecności nieusprawiedliwione", Nieusprawiedliwione, X(3), X(5), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)

        SYT = SYT + 10

        'Staż pracy
        Dim P As New cPracownik(PracID)

        Dim Staz As structStaz = P.Staz

        RamkiGrupujace(G, 4, "STAŻ PRACY", SYT, enRamkiIloscWierszy.Wiersze2, X(6))

        RamkaPodwojna(G, "W firmie", Staz.FirmaStaz, X(0), X(1), X(2), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Ogółem", Staz.Staz, X(2), X(3), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)

        SYT = SYT + 10

        'Urlop

        Dim U As CzasPracy.structUrlop = LogicCzasPracy.UrlopyGetDni(PracID, Rok)

        RamkiGrupujace(G, 5, "URLOPY", SYT, enRamkiIloscWierszy.Wiersze5, X(6))

        RamkaPodwojna(G, "Z zeszłego roku", U.Z_zeszlego, X(0), X(1), X(2), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Z bieżącego roku", U.Nalezny, X(2), X(3), X(4), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Dodatkowy", U.UrlopUzupelniajacy, X(4), X(5), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)
        RamkaPodwojna(G, "Należny", U.RazemNalezny, X(0), X(1), X(2), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Wykorzystany", U.Wykorzystane, X(2), X(3), X(4), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Do wykorzystania", U.Pozostalo, X(4), X(5), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)
        RamkaPodwojna(G, "Dni dla matki z dzieckiem", U.DzienDlaDziecka, X(0), X(2), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)
        RamkaPodwojna(G, "Urlop na niedyspozycję", U.UrlopNaniedyspozycje, X(0), X(2), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)

        SYT = SYT + 10

        'Dni zasilkowe

        Dim L As New CzasPracy

        ' Benefit days come from a separate CzasPracy instance and, like leave, are totalled per
        ' year.
        Dim Zasilki As CzasPracy.structDniZasilkowe = L.DniZasilkowe(PracID, Rok)

        RamkiGrupujace(G, 6, "Dni zasiłkowe", SYT, enRamkiIloscWierszy.Wiersze3, X(6))

        RamkaPodwojna(G, "Chorobowe (wyn)", Zasilki.ChoroboweW, X(0), X(1), X(2), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Chorobowe (zas.)", Zasilki.ChoroboweZ, X(2), X(3), X(4), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Macierzyńskie", Zasilki.Macierzynskie, X(4), X(5), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)
        RamkaPodwojna(G, "Opiekuńcze", Zasilki.Opiekuncze, X(0), X(1), X(2), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Wychowawcze", Zasilki.Wychowawcze, X(2), X(3), X(4), SYT, HorizontalAlignment.Left)
        RamkaPodwojna(G, "Rehabilitacyjne", Zasilki.Rehabilitacyjne, X(4), X(5), X(6), SYT, HorizontalAlignment.Left)
        RamkaAddWysokosc(SYT)

    End Sub

End Class

''' <summary>
''' Leave request form. The header section is set to 35 units and holds only the short company
''' address. Besides pracid, PrintDetail reads currentid and fromcurrentid, and in the second mode
''' it also reads dataod, datado and systemgodzinowy.
''' </summary>
Public Class prCzasPracyWniosekOUrlop
    Inherits prHFBase

    Private LogicCzasPracy As New CzasPracy

    Sub New()
        DocumentName = "Wniosek o urlop wypoczynkowy"
        Me(enSections.Header) = 35
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Dim Pars() As String = {"pracid"}
        Return Pars
    End Function

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        ' Replaces the base header entirely; MyBase.PrintHeader is not called.
        KadryFirmaAdresShort(g, 0)
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As Graphics)
        MyBase.PrintTitle(g)
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, "Wniosek o urlop", 10)
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title), PageWidth, Me(enSections.Title))
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As Graphics)
        MyBase.PrintDetail(g)

        ' currentid and fromcurrentid are read on every print, whichever branch runs below.
        Dim CurrentId As Long = Parameters("currentid")
        Dim PracID As Long = Parameters("pracid")
        Dim FromCurrentID As Boolean = Parameters("fromcurrentid")

        Dim DataOd, DataDo As Date
        Dim ND As Integer
        Dim GodzinyND As Decimal


        Dim UrlopTyp As String = ""

        ' The data comes from one of two sources. The first is a stored absence record looked up
        ' by currentid, which also supplies the type name. The second is a date range from the
        ' parameters, whose working days and hours are computed for the employee and always
        ' labelled as standard leave.
        If (FromCurrentID = True) Then
            Dim Nieob As CzasPracy.structNieobecnosc = LogicCzasPracy.Nieobecnosc(CurrentId)
            DataOd = Nieob.DataOd
            DataDo = Nieob.DataDo
            ND = Nieob.DniNieobecnosciRobocze
            GodzinyND = Nieob.GodzinyNieobecnosciRobocze
            UrlopTyp = Nieob.TypName()
        Else
            DataOd = Parameters("dataod")
            DataDo = Parameters("datado")
            Dim SystemGodzinowy As Boolean = Parameters("systemgodzinowy")
            ND = LogicCzasPracy.PoliczDniRobocze(PracID, DataOd, DataDo)
            GodzinyND = LogicCzasPracy.PoliczGodzinyRobocze(PracID, DataOd, DataDo, SystemGodzinowy)
            UrlopTyp = "Urlop wypoczynkowy"
        End If

        Dim SY As Integer = 20

        KadryPracownik(g, PracID, SY)
        SY = SY + 40

        RamkiGrupujace(g, 0, "TEKST RAPORTU", SY, enRamkiIloscWierszy.Wiersze5, 680)

        ' Four text lines are drawn at x 30 inside the frame. The count line reads, for example,
        ' 'w ilości 5 dni(a) [40 godz.],'. Dates use the default Date-to-String conversion of the
        ' current culture.
        DrawString(g, "Proszę o udzielenie mi urlopu", 30, SY)
        DrawString(g, "Rodzaj urlopu: " & UrlopTyp, 30, SY)
        DrawString(g, "w ilości " & ND & " dni(a) " & "[" & GodzinyND & " godz.],", 30, SY)
        DrawString(g, "w okresie od " & DataOd & " do " & DataDo & ".", 30, SY)

        ' An 80-unit gap leaves room above the two signature captions.
        SY = SY + 80

        Podpisy(g, "(Zgoda przełożonego)", "(Podpis pracownika)", SY)

    End Sub

End Class

''' <summary>
''' Yearly leave card. It needs pracid and rok and prints leave totals, childcare and indisposition
''' balances, then a table of the year's leave entries.
''' </summary>
Public Class prCzasPracyKartaUrlopowa
    Inherits prHF_firma_Base

    Private LogicCzasPracy As New CzasPracy

    Sub New()
        DocumentName = "Kartoteka czasu pracy"
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Dim Pars() As String = {"pracid", "rok"}
        Return Pars
    End Function

    Protected Overrides Sub PrintTitle(ByVal g As Graphics)
        MyBase.PrintTitle(g)
        Dim R As Integer = Parameters("rok")
        Dim Titles() As String = {"Karta urlopowa pracownika", "na rok " & R}
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, Titles, 10)
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title), PageWidth, Me(enSections.Title))
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As Graphics)
        MyBase.PrintDetail(g)
        Dim PracID As Long = Parameters("pracid")
        Dim Rok As Integer = Parameters("rok")

        Dim SY As Integer = 20

        KadryPracownik(g, PracID, SY)
        SY = SY + 40

        Dim U As CzasPracy.structUrlop = LogicCzasPracy.UrlopyGetDni(PracID, Rok)

        ' A narrower grid than the monthly record. The first group uses label 0–300 and value
        ' 300–400. The second group adds a 400–600 'remaining' pair on each row, so its frame
        ' reaches X(4).
        Dim X() As Integer = {0, 300, 400, 500, 600}
        Dim oldSY As Integer = SY

        ' Seven frame rows for the six figures drawn below, following the one-extra pattern.
        RamkiGrupujace(g, 1, "DANE O URLOPACH (godziny)", SY, enRamkiIloscWierszy.Wiersze7, X(2))

        ' RazemNalezny is printed first, and the three 'w tym' rows after it show its parts as
        ' returned by UrlopyGetDni.
        RamkaPodwojna(g, "Urlop należny w br", U.RazemNalezny, X(0), X(1), X(2), SY, HorizontalAlignment.Left)
        RamkaAddWysokosc(SY)
        RamkaPodwojna(g, "w tym z ubiegłego roku", U.Z_zeszlego, X(0), X(1), X(2), SY, HorizontalAlignment.Left)
        RamkaAddWysokosc(SY)
        RamkaPodwojna(g, "w tym w bieżącym roku", U.Nalezny, X(0), X(1), X(2), SY, HorizontalAlignment.Left)
        RamkaAddWysokosc(SY)
        RamkaPodwojna(g, "w tym dodatkowy", U.UrlopUzupelniajacy, X(0), X(1), X(2), SY, HorizontalAlignment.Left)
        RamkaAddWysokosc(SY)
        RamkaPodwojna(g, "Wykorzystano", U.Wykorzystane, X(0), X(1), X(2), SY, HorizontalAlignment.Left)

        RamkaAddWysokosc(SY)
        RamkaPodwojna(g, "Pozostało", U.Pozostalo, X(0), X(1), X(2), SY, HorizontalAlignment.Left)
        RamkaAddWysokosc(SY)

        SY = SY + 10

        RamkiGrupujace(g, 2, "DANE INNE (dni)", SY, enRamkiIloscWierszy.Wiersze3, X(4))

        ' Each row pairs the yearly entitlement on the left with what remains on the right.
        RamkaPodwojna(g, "Opieka nad dzieckiem - nalezny", U.DzienDlaDziecka_nalezny, X(0), X(1), X(2), SY, HorizontalAlignment.Left)
        RamkaPodwojna(g, "pozostało", U.DzienDlaDziecka, X(2), X(3), X(4), SY, HorizontalAlignment.Left)
        RamkaAddWysokosc(SY)
        RamkaPodwojna(g, "Urlop na niedyspozycję - nalezny", U.UrlopNaniedyspozycje_nalezny, X(0), X(1), X(2), SY, HorizontalAlignment.Left)
        RamkaPodwojna(g, "pozostało", U.UrlopNaniedyspozycje, X(2), X(3), X(4), SY, HorizontalAlignment.Left)
        RamkaAddWysokosc(SY)

        SY = SY + 10

        ' Keeps the table's top y before the header and table advance SY, so the left group frame
        ' can be drawn from that point afterwards.
        Dim oldSY2 As Integer = SY
        ' Five column titles need six edges, from 0 to 600. The top frame takes its right edge
        ' from X1(5).
        Dim X1() As Integer = {0, 150, 300, 400, 500, 600}
        Dim Tit() As String = {"Data od ", "Data do", "Dni nieobec.", "Dni robocze", "Godz. robocze"}
        Dim T As DataTable = LogicCzasPracy.UrlopyList(PracID, Rok)

        RamkaGrupujacaGorna(g, "LISTA URLOPÓW WYPOCZYNKOWYCH", SY, X1(5))
        RamkaTabela(g, Tit, X1, Nothing, T, 23, SY)
        ' The left frame's height is one header row plus one row per leave entry, at 19 units
        ' each. For example, 4 entries give (4+1)*19 = 95, and an empty list still gets 19 for the
        ' header.
        RamkaGrupujacaLewa(g, 3, oldSY2, (T.Rows.Count + 1) * 19)

        ' An 80-unit gap before the single signature caption.
        SY = SY + 80

        Podpisy(g, "Podpis osoby upoważnionej", SY)

    End Sub

End Class
