Imports Xunit
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic

' Working-time jobs (menu "Czas pracy") on a firm's Kadry database made by the program's script
' (kadry.sql), through the SQL Server stand-in and the program's own logic.
<Collection("SqlServer")>
Public Class CzasPracyTests
    Implements IDisposable

    Private ReadOnly F As SqlServerFixture
    Private ReadOnly Cs As String
    Private Shared Licznik As Integer
    Private ReadOnly Kultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New(ByVal Fixture As SqlServerFixture)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        F = Fixture
        Licznik += 1
        Dim Db As String = "CzasPracy" & Licznik & "_Kadry"
        ADONET.ExecuteQuery(F.ConnectionString(""), "CREATE DATABASE [" & Db & "]", True)
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        While Not System.IO.File.Exists(System.IO.Path.Combine(d, "003_KadryApplication", "src", "Data", "kadry.sql"))
            d = System.IO.Path.GetDirectoryName(d.TrimEnd(System.IO.Path.DirectorySeparatorChar))
        End While
        Dim Script As String = System.IO.File.ReadAllText(System.IO.Path.Combine(d, "003_KadryApplication", "src", "Data", "kadry.sql"))
        For Each batch As String In Script.Replace(vbCrLf, vbLf).Split(New String() {vbLf & "GO" & vbLf}, StringSplitOptions.None)
            If batch.Trim() <> "" Then ADONET.ExecuteQuery(F.ConnectionString(Db), batch.Trim(), True)
        Next
        Cs = F.ConnectionString(Db)
        Zmienne.DBServerName = F.ServerName : Zmienne.DatabaseName = Db
        Zmienne.Authorization = 1 : Zmienne.Login = SqlServerFixture.Login : Zmienne.Password = SqlServerFixture.Password
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,plec,etat,etat1,dataprzyjecia,pracodawca_typ) VALUES ('Kowalski','Jan',0,1,1,'1/1/2020',1)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = Kultura
    End Sub

    ' Calendar wizard (K:kalendarz.definiowanie) and its assignment (pracownicy.kalendarze):
    ' a five-day week of 8 hours and the holidays of its year; December 2026 has 23 weekdays, two of them holidays.
    <Fact>
    Public Sub CalendarWizardAndAssignment()
        Dim cp As New CzasPracy(Cs)
        Dim KalID As Long = cp.KalendarzCreate("Standard", 2026, 0, False)
        Assert.True(KalID > 0)
        Assert.False(cp.KalendarzPracIS(1))
        cp.SetKalID(enTypWyboruOsoby.Jeden, 1, KalID)
        Assert.True(cp.KalendarzPracIS(1))
        Dim kal As CzasPracy.structKalendarz = cp.KalendarzGetForPrac(1, 12, 2026, False)
        Assert.Equal(21, kal.DniRobocze)
        Assert.Equal(168D, kal.GodzinyRobocze)
        ' The year left empty on the last step (0): the calendar is saved, without holidays.
        Assert.True(cp.KalendarzCreate("Bez roku", 0, 0, False) > 0)
    End Sub

    ' Absences screen (pracownicy.nieobecnosci): the whole-year view (month 0) and the month view
    ' list an absence; working days and hours come from the employee's calendar.
    <Fact>
    Public Sub AbsencesOfTheYearAndOfTheMonth()
        Dim cp As New CzasPracy(Cs)
        cp.SetKalID(enTypWyboruOsoby.Jeden, 1, cp.KalendarzCreate("Standard", 2026, 0, False))
        ADONET.ExecuteQuery(Cs, "INSERT INTO nieobecnosci (prac_id,typ,data_od,data_do) VALUES (1,1,'12/7/2026','12/9/2026')")
        Assert.Equal(1, cp.NieobecnosciListShort(1, 2026, 0).Rows.Count)
        Assert.Equal(1, cp.NieobecnosciListShort(1, 2026, 12).Rows.Count)
        Assert.Equal(0, cp.NieobecnosciDataForGrid(1, 2026, 11).Rows.Count)
        Assert.Equal(3, cp.PoliczDniRobocze(1, #12/7/2026#, #12/9/2026#))
        Assert.Equal(24D, cp.PoliczGodzinyRobocze(1, #12/7/2026#, #12/9/2026#, False))
    End Sub

    ' Working-time list print (ewidencja.czasu.pracy.lista.mies): an absence cell is "days;hours",
    ' as the print's summary rows split and add it up.
    <Fact>
    Public Sub AbsenceSummaryCellSplitsIntoDaysAndHours()
        Dim cp As New CzasPracy(Cs)
        cp.SetKalID(enTypWyboruOsoby.Jeden, 1, cp.KalendarzCreate("Standard", 2026, 0, False))
        ADONET.ExecuteQuery(Cs, "INSERT INTO nieobecnosci (prac_id,typ,data_od,data_do) VALUES (1,1,'12/7/2026','12/9/2026')")
        Dim Czesci() As String = cp.NieobecnosciPodsumowaniaGrup(1, 2026, 12, False)(Array.IndexOf(cp.NieobecnosciSymbole, "C")).Split(";"c)
        Assert.Equal(3, CInt(Czesci(0)))
        Assert.Equal(24D, CDec(Czesci(1)))
    End Sub

    ' Attendance wizard (K:obecnosc.definiowanie, standard by the calendar): the month's working
    ' time less the absence's three working days.
    <Fact>
    Public Sub StandardAttendanceLessAbsence()
        Dim cp As New CzasPracy(Cs)
        cp.SetKalID(enTypWyboruOsoby.Jeden, 1, cp.KalendarzCreate("Standard", 2026, 0, False))
        ADONET.ExecuteQuery(Cs, "INSERT INTO nieobecnosci (prac_id,typ,data_od,data_do) VALUES (1,1,'12/7/2026','12/9/2026')")
        cp.ObecnoscStandardSetInMonth(enTypWyboruOsoby.Jeden, 1, 2026, 12, False)
        Dim dt As DataTable = ADONET.GetQuery(Cs, "SELECT dniprzepracowane,godzinynormalne FROM obecnosci WHERE prac_id=1 and rok=2026 and miesiac=12")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(18, CInt(dt.Rows(0)(0)))
        Assert.Equal(144D, CDec(dt.Rows(0)(1)))
    End Sub

    ' Absences screen: an absence saved after the month's attendance details clears its days and
    ' the month is added up again; shortened or deleted, it gives the days back.
    <Fact>
    Public Sub AbsenceAfterAttendanceDetails()
        Dim cp As New CzasPracy(Cs)
        cp.SetKalID(enTypWyboruOsoby.Jeden, 1, cp.KalendarzCreate("Standard", 2026, 0, False))
        cp.ObecnoscDetailSet(enTypWyboruOsoby.Jeden, 1, #12/1/2026#, #12/31/2026#, True, False)
        ADONET.ExecuteQuery(Cs, "INSERT INTO nieobecnosci (prac_id,typ,data_od,data_do) VALUES (1,1,'12/7/2026','12/9/2026')")
        cp.ObecnoscPoNieobecnosci(1, #12/7/2026#, #12/9/2026#, False)
        Dim dt As DataTable = ADONET.GetQuery(Cs, "SELECT dniprzepracowane,godzinyrazem FROM obecnosci WHERE prac_id=1 and rok=2026 and miesiac=12")
        Assert.Equal(18, CInt(dt.Rows(0)(0)))
        Assert.Equal(144D, CDec(dt.Rows(0)(1)))
        ' Shortened to 7-8.12, then deleted: the days it no longer covers get their attendance back.
        ADONET.ExecuteQuery(Cs, "UPDATE nieobecnosci SET data_do='12/8/2026' WHERE prac_id=1")
        cp.ObecnoscPoNieobecnosci(1, #12/7/2026#, #12/8/2026#, False, #12/7/2026#, #12/9/2026#)
        dt = ADONET.GetQuery(Cs, "SELECT dniprzepracowane,godzinyrazem FROM obecnosci WHERE prac_id=1 and rok=2026 and miesiac=12")
        Assert.Equal(19, CInt(dt.Rows(0)(0)))
        Assert.Equal(152D, CDec(dt.Rows(0)(1)))
        ADONET.ExecuteQuery(Cs, "DELETE FROM nieobecnosci WHERE prac_id=1")
        cp.ObecnoscPoNieobecnosci(1, #12/9/2026#, #12/8/2026#, False, #12/7/2026#, #12/8/2026#)
        dt = ADONET.GetQuery(Cs, "SELECT dniprzepracowane,godzinyrazem FROM obecnosci WHERE prac_id=1 and rok=2026 and miesiac=12")
        Assert.Equal(21, CInt(dt.Rows(0)(0)))
        Assert.Equal(168D, CDec(dt.Rows(0)(1)))
    End Sub

    ' A new employee (pracownicy.dane) gets the default calendar of Konfiguracja -> Ustawienia.
    <Fact>
    Public Sub NewEmployeeGetsDefaultCalendar()
        Dim cp As New CzasPracy(Cs)
        cp.KalendarzCreate("Standard", 2026, 0, False)
        Dim Domyslny As Long = cp.KalendarzCreate("Pół etatu", 2026, 1, False)
        ADONET.ExecuteQuery(Cs, "INSERT INTO settings (systemgodzinowy,notatnikautomat,def_kal_id) VALUES (0,0," & Domyslny & ")")
        cp.SetStandardKal(enTypWyboruOsoby.Jeden, 1, 2026)
        Assert.Equal(Domyslny, cp.GetPracKalId(1))
    End Sub
End Class
