Imports Xunit
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic

' Part 005 (business logic): the rules of working time, absences, leave, service and ZUS through
' the program's own classes. The program runs in the pl-PL culture (hour.minute values are read at
' the comma), so the tests do too.
Public Class Part005Tests
    Implements IDisposable

    Private ReadOnly Kultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = Kultura
    End Sub

    ' Working time kept as hour.minute: minutes carry into hours and borrow from them.
    <Fact>
    Public Sub HoursAndMinutesAddSubtractAndConvert()
        Dim cp As New CzasPracy("Data Source=localhost")
        Assert.Equal(9.15D, cp.DodajGodziny(7.45D, 1.3D))
        Assert.Equal(6.45D, cp.OdejmijGodziny(8.15D, 1.3D))
        Assert.Equal(16D, cp.DodajGodziny(7.3D, 8.3D))
        Assert.Equal(7.5D, CzasPracy.NaDziesietne(7.3D))
        Dim k As New CzasPracy.structKalendarz With {.GodzinyRobocze = 160.3D}
        Assert.Equal(160.5D, k.ConvertFromSystemGodzinowy().GodzinyRobocze)
    End Sub

    ' A negative balance in hour.minute keeps its minutes on the same side of zero: 1:15 - 2:30 is
    ' -1:15, minus half an hour stays negative, and -1:30 is -1,5 decimal hours.
    <Fact>
    Public Sub NegativeHoursAndMinutesKeepTheirSign()
        Dim cp As New CzasPracy("Data Source=localhost")
        Assert.Equal(-1.15D, cp.OdejmijGodziny(1.15D, 2.3D))
        Assert.Equal(-0.45D, cp.OdejmijGodziny(-0.3D, 0.15D))
        Assert.Equal(-1.3D, cp.DodajGodziny(0D, -1.3D))
        Assert.Equal(-1.5D, CzasPracy.NaDziesietne(-1.3D))
    End Sub

    ' Financial constants are keyed by their dictionary names: the annual tax scale PIT-40 reads
    ' (74-83) has names of its own, so these constants neither go missing nor collide.
    <Fact>
    Public Sub AnnualTaxScaleConstantsHaveTheirOwnNames()
        Dim dic As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Dim names As New List(Of String)
        For id As Integer = Place.enStaleFinansowe.IPIT1_PK1 To Place.enStaleFinansowe.IPIT1_PS5
            names.Add(dic.GetName("zmienne.finansowe", CStr(id)).Replace(" ", "_").ToLower)
        Next
        Assert.DoesNotContain("", names)
        Assert.Equal(10, names.Distinct().Count())
    End Sub

    ' Pay periods are picked for a tax month by their US columns and for a ZUS month by their ZUS ones.
    <Fact>
    Public Sub PeriodsOfAMonthFilterOnTheColumnsOfTheirType()
        Dim p As New Place()
        Assert.Equal("(SELECT id FROM placeokresy WHERE us_rok=2024 and us_miesiac=3)", p.OkresyRozliczWMiesiacuGetSql(2024, 3, 0, Place.enSkladnikiWedlugTypu.US))
        Assert.Equal("(SELECT id FROM placeokresy WHERE zus_rok=2024 and zus_miesiac=3)", p.OkresyRozliczWMiesiacuGetSql(2024, 3, 0, Place.enSkladnikiWedlugTypu.ZUS))
    End Sub

    ' A civil contract's amounts as the pay calculation and PIT-4 read them: its tax base and costs join the
    ' month's payroll tax, its tax the PIT-4 total and the PIT-4/4R contract advances (without flat-rate tax).
    <Fact>
    Public Sub CivilContractAmountsForTheJointTaxAndPit4()
        Dim p As New Place()
        Dim v As New Place.structUmowaZlecenieWynagrodzenie With {.Brutto = 1000D, .Koszty = 200D, .PodstawaOpodatkowania = 800D, .Podatek = 96D, .PodatekZryczaltowany = 36D}
        Assert.Equal(800D, p.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.PodstawaUZK, v))
        Assert.Equal(200D, p.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.KosztyUZK, v))
        Assert.Equal(96D, p.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.Podatek_przeniesiony_z_US, v))
        Assert.Equal(60D, p.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.PIT4_NaPodstawie_art40, v))
    End Sub

    ' RMUA and PIT-8AR read a civil contract's health contribution and flat-rate tax, with no error box.
    <Fact>
    Public Sub RmuaAndPit8arKindsOfACivilContract()
        Dim p As New Place()
        Dim v As New Place.structUmowaZlecenieWynagrodzenie With {.Zuszdrowotne = 90D, .PodatekZryczaltowany = 24D}
        Assert.Equal(90D, p.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.SkladkaZdrow_P, v))
        Assert.Equal(0D, p.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.SklRentyPl_Z, v))
        Assert.Equal(24D, p.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.PIT8AR_art13, v))
    End Sub

    ' Public holidays: Easter by the computus, the movable feasts after it, Epiphany from 2011 and
    ' Christmas Eve from 2025.
    <Fact>
    Public Sub PublicHolidaysFollowEasterAndTheAct()
        Assert.Equal(New Date(2024, 3, 31), CzasPracy.Wielkanoc(2024))
        Assert.Equal(New Date(2025, 4, 20), CzasPracy.Wielkanoc(2025))
        Dim s2024 = CzasPracy.SwietaUstawowe(2024)
        Assert.True(s2024.ContainsKey(New Date(2024, 4, 1)))   ' Easter Monday
        Assert.True(s2024.ContainsKey(New Date(2024, 5, 30)))  ' Corpus Christi
        Assert.False(s2024.ContainsKey(New Date(2024, 12, 24)))
        Assert.True(CzasPracy.SwietaUstawowe(2025).ContainsKey(New Date(2025, 12, 24)))
        Assert.False(CzasPracy.SwietaUstawowe(2010).ContainsKey(New Date(2010, 1, 6)))
        Assert.Equal(13, s2024.Count)
    End Sub

    ' Annual leave: 20 days below 10 years of service, 26 from 10; part time in proportion with a
    ' started day counted whole; 1/12 for each month of a partial year.
    <Fact>
    Public Sub AnnualLeaveEntitlement()
        Assert.Equal(20D, CzasPracy.UrlopWymiar(9.99D, 1D))
        Assert.Equal(26D, CzasPracy.UrlopWymiar(10D, 1D))
        Assert.Equal(10D, CzasPracy.UrlopWymiar(3D, 0.5D))
        Assert.Equal(20D, CzasPracy.UrlopWymiar(12D, 0.75D))   ' 19.5 -> 20
        Assert.Equal(10D, CzasPracy.UrlopProporcjonalny(20D, 6))
        Assert.Equal(11D, CzasPracy.UrlopProporcjonalny(26D, 5))  ' 10.83 -> 11
        Assert.Equal(26D, CzasPracy.UrlopProporcjonalny(26D, 12))
    End Sub

    ' Absence types: which ones take attendance away, which are sickness, how groups are filtered,
    ' and the calendar days of a period inside a month.
    <Fact>
    Public Sub AbsenceTypesGroupsAndDays()
        Assert.True(CzasPracy.NieZmniejszaObecnosci(CzasPracy.enNieobecnosciTypy.Delegacja, False))
        Assert.True(CzasPracy.NieZmniejszaObecnosci(CzasPracy.enNieobecnosciTypy.WyrownanieWynChorSrPrac, False))
        Assert.False(CzasPracy.NieZmniejszaObecnosci(CzasPracy.enNieobecnosciTypy.UrlopRodzicielski80, False))
        Assert.True(CzasPracy.NieZmniejszaObecnosci(CzasPracy.enNieobecnosciTypy.UrlopRodzicielski80, True))
        Assert.False(CzasPracy.NieZmniejszaObecnosci(CzasPracy.enNieobecnosciTypy.UrlopWypoczynkowy, True))
        Assert.True(CzasPracy.JestChorobowa(CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Zas))
        Assert.False(CzasPracy.JestChorobowa(CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny))
        Assert.Contains(CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90, CzasPracy.GrupaTypy(CzasPracy.enGrupyNieobecnosci.ZasilkiChorobowe))
        Assert.Null(CzasPracy.GrupaTypy(CzasPracy.enGrupyNieobecnosci.NieUwzgledniaj))
        Assert.Equal(10, CzasPracy.DniWspolne(#3/1/2024#, #3/10/2024#, #3/1/2024#, #3/31/2024#))
        Assert.Equal(3, CzasPracy.DniWspolne(#2/20/2024#, #3/3/2024#, #3/1/2024#, #3/31/2024#))
        Assert.Equal(0, CzasPracy.DniWspolne(#4/1/2024#, #4/3/2024#, #3/1/2024#, #3/31/2024#))
    End Sub

    ' Service periods: both days count, 30 days carry to a month and 12 months to a year.
    <Fact>
    Public Sub ServicePeriodsCarryDaysAndMonths()
        Dim l, m, d As Integer
        Kadry.OkresLatMiesDni(#1/1/2020#, #12/31/2020#, l, m, d)
        Assert.Equal({1, 0, 0}, {l, m, d})
        Kadry.OkresLatMiesDni(#3/15/2021#, #4/14/2021#, l, m, d)
        Assert.Equal({0, 1, 0}, {l, m, d})
        Kadry.OkresLatMiesDni(#3/15/2021#, #3/14/2021#, l, m, d)
        Assert.Equal({0, 0, 0}, {l, m, d})
        l = 1 : m = 13 : d = 35
        Call New Kadry("Data Source=localhost").KorektaSumLatMiesDni(l, m, d)
        Assert.Equal({2, 2, 5}, {l, m, d})
    End Sub

    ' Personal data: the birth date held in a PESEL (century in the month), the degree of
    ' disability in the insurance code, an etat written as a fraction.
    <Fact>
    Public Sub PeselDisabilityAndEtat()
        Dim k As New Kadry("Data Source=localhost")
        Assert.Equal(New Date(1985, 1, 1), k.DataZPesel("85010112345"))
        Assert.Equal(New Date(2002, 7, 8), k.DataZPesel("02270803628"))
        Assert.Null(k.DataZPesel("85130112345"))
        Assert.Null(k.DataZPesel("850230"))
        Assert.Equal(2, Kadry.StopienNiepelnosprawnosci("011012"))
        Assert.Equal(0, Kadry.StopienNiepelnosprawnosci(""))
        Dim a, b As Integer
        Assert.True(Kadry.RozbierzEtat("3/4", a, b))
        Assert.Equal({3, 4}, {a, b})
        Assert.False(Kadry.RozbierzEtat("pół", a, b))
    End Sub

    ' The screens' record managers: dsTextBoxManager puts a value in place of each "@NAME " (the
    ' mark and one space), so a mark followed by anything else would reach the server unfilled.
    <Fact>
    Public Sub RecordManagersMarkEveryFieldForFilling()
        Dim Zle As New List(Of String)
        For Each Typ As Type In New Type() {GetType(Kadry), GetType(CzasPracy), GetType(Place), GetType(CalritixCommon)}
            Dim Obiekt As Object = Activator.CreateInstance(Typ)
            For Each M As Reflection.MethodInfo In Typ.GetMethods()
                If Not M.Name.EndsWith("FillManager") OrElse M.GetParameters().Length <> 1 Then Continue For
                If M.Name = "SettingsFillManager" Then Continue For
                Dim Mgr As New Lanlerix.Controls.dsTextBoxManager
                M.Invoke(Obiekt, New Object() {Mgr})
                For Each Sql As String In New String() {Mgr.SqlSelect, Mgr.SqlUpdate, Mgr.SqlInsert, Mgr.SqlDelete}
                    If Sql Is Nothing Then Continue For
                    For Each Znak As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(Sql & " ", "@\w+(?![\w ])")
                        ' T-SQL variables (DECLARE @x) are the server's, not marks
                        If Sql.ToUpper.Contains("DECLARE " & Znak.Value.ToUpper) Then Continue For
                        Zle.Add(Typ.Name & "." & M.Name & ": " & Znak.Value)
                    Next
                Next
            Next
        Next
        Assert.Empty(Zle)
    End Sub

    ' ZUS contributions are rounded to the grosz, half up.
    <Fact>
    Public Sub ZusContributionsRoundToTheGrosz()
        Assert.Equal(12.35D, Place.ZusZaokrSpec(12.345D))
        Assert.Equal(12.34D, Place.ZusZaokrSpec(12.3449D))
        Assert.Equal(195.25D, Place.ZusZaokrSpec(2169.45D * 0.09D))
    End Sub
End Class

' The same rules on a firm's Kadry database made by the program's script (kadry.sql), through the
' SQL Server stand-in.
<Collection("SqlServer")>
Public Class Part005DbTests
    Implements IDisposable

    Private ReadOnly F As SqlServerFixture
    Private ReadOnly Cs As String
    Private Shared Licznik As Integer
    Private ReadOnly Kultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New(ByVal Fixture As SqlServerFixture)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        F = Fixture
        Licznik += 1
        Dim Db As String = "Test" & Licznik & "_Kadry"
        Assert.Equal(-1, ADONET.ExecuteQuery(F.ConnectionString(""), "CREATE DATABASE [" & Db & "]", True))
        Dim Script As String = System.IO.File.ReadAllText(Skrypt())
        For Each batch As String In Script.Replace(vbCrLf, vbLf).Split(New String() {vbLf & "GO" & vbLf}, StringSplitOptions.None)
            If batch.Trim() <> "" Then ADONET.ExecuteQuery(F.ConnectionString(Db), batch.Trim(), True)
        Next
        Cs = F.ConnectionString(Db)
        Zmienne.DBServerName = F.ServerName : Zmienne.DatabaseName = Db
        Zmienne.Authorization = 1 : Zmienne.Login = SqlServerFixture.Login : Zmienne.Password = SqlServerFixture.Password
        ' A five-day week of 8 hours, one employee with 12 years of service hired in 2015.
        ADONET.ExecuteQuery(Cs, "INSERT INTO kalendarz (nazwa,g1,g2,g3,g4,g5,g6,g7) VALUES ('Standard',8,8,8,8,8,0,0)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,plec,kal_id,etat,etat1,dataprzyjecia,staz_l,staz_m,pracodawca_typ,prac_typ) VALUES ('Nowak','Anna',1,1,1,1,'1/5/2015',12,0,0,1)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = Kultura
    End Sub

    Private Shared Function Skrypt() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        While d IsNot Nothing
            Dim f As String = System.IO.Path.Combine(d, "003_KadryApplication", "src", "Data", "kadry.sql")
            If System.IO.File.Exists(f) Then Return f
            d = System.IO.Path.GetDirectoryName(d.TrimEnd(System.IO.Path.DirectorySeparatorChar))
        End While
        Throw New System.IO.FileNotFoundException("003_KadryApplication/src/Data/kadry.sql")
    End Function

    Private Sub Nieobecnosc(ByVal Typ As CzasPracy.enNieobecnosciTypy, ByVal Od As String, ByVal DoDnia As String)
        ADONET.ExecuteQuery(Cs, "INSERT INTO nieobecnosci (prac_id,typ,data_od,data_do) VALUES (1," & CInt(Typ) & ",'" & Od & "','" & DoDnia & "')")
    End Sub

    ' Attendance job: a month's calendar and the absences that take working time away (sickness
    ' Mon-Fri of one week, a holiday of the calendar inside it), while a delegation keeps it.
    <Fact>
    Public Sub MonthCalendarAndAbsencesReducingAttendance()
        Dim cp As New CzasPracy(Cs)
        cp.WolneWKalendarzuSet(0, 2024)
        Dim kal As CzasPracy.structKalendarz = cp.KalendarzGet(1, 5, 2024, False)
        Assert.Equal(31, kal.DniKalendarzowe)
        Assert.Equal(20, kal.DniRobocze)       ' 23 weekdays less 1, 3 and 30 May
        Assert.Equal(160D, kal.GodzinyRobocze)
        Nieobecnosc(CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyWyn, "5/27/2024", "6/2/2024")
        Nieobecnosc(CzasPracy.enNieobecnosciTypy.Delegacja, "5/6/2024", "5/7/2024")
        Dim nb As CzasPracy.structNieobecnosciObliczeniowe = cp.NieobecnosciZMniejszajaceObecnoscGet(1, 5, 2024, False, CzasPracy.enNieobecnosciTypy.NieWybrana, False)
        Assert.Equal(4D, nb.DniNieobecnosciRobocze)   ' 27-31 May without Corpus Christi
        Assert.Equal(32D, nb.GodzinyNieobecnosciRobocze)
        Assert.Equal(5D, nb.DniChoroby)                ' calendar days within May
        Assert.Equal(2D, nb.DniDelegacji)
        Assert.True(cp.IsSwieto(1, #5/30/2024#))
        Assert.Equal(5, cp.NieobecnosciwMiesiacuDni(1, 2024, 5, CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyWyn))
    End Sub

    ' Leave job: 26 days for 12 years of service, the annual leave taken counted in working days,
    ' the rest stored in urlopy; a grant is recorded as an absence and taken off what is left.
    <Fact>
    Public Sub LeaveCalculatedStoredAndGranted()
        Dim cp As New CzasPracy(Cs)
        Nieobecnosc(CzasPracy.enNieobecnosciTypy.UrlopWypoczynkowy, "7/1/2024", "7/7/2024")
        ' 3 years of earlier work in the employment history and 9 years 11 months here: 26 days the first time.
        ADONET.ExecuteQuery(Cs, "INSERT INTO HistoriaZatrudnienia (prac_id,data_od,data_do) VALUES (1,'1/1/2010','12/31/2012')")
        cp.UrlopOblicz(1, #12/31/2024#, False, False, Date.MinValue)
        Dim u As CzasPracy.structUrlop = LeaveRow(cp)
        Assert.Equal(26D, u.Nalezny)
        Assert.Equal(5D, u.Wykorzystane)
        Assert.Equal(21D, u.Pozostalo)
        Assert.True(cp.UrlopUdziel(1, 2024, #8/5/2024#, #8/9/2024#, False) > 0)
        Assert.Equal(16D, LeaveRow(cp).Pozostalo)
        Assert.Equal(5, cp.NieobecnosciwMiesiacuDni(1, 2024, 8, CzasPracy.enNieobecnosciTypy.UrlopWypoczynkowy))
    End Sub

    ' Benefit-days card: with no stored dnizasilkowe row the days are counted from the absences.
    <Fact>
    Public Sub BenefitDaysCountedFromAbsences()
        Nieobecnosc(CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyWyn, "5/27/2024", "5/29/2024")
        Dim z As CzasPracy.structDniZasilkowe = New CzasPracy(Cs).DniZasilkowe(1, 2024)
        Assert.True(z.SaDniZasilkowe)
        Assert.Equal(3, z.ChoroboweW)
    End Sub

    ' Contract prints: the expiring list and the list of those without one name the kind of contract, the headcount counts the indefinite ones
    ' and, for GUS Z-06, the full-timers on a fixed-term contract (Anna, a woman, in her column too).
    <Fact>
    Public Sub ContractKindInExpiringListAndHeadcount()
        Dim k As New Kadry(Cs)
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,plec,etat,dataprzyjecia,pracodawca_typ,prac_typ) VALUES ('Kowalski','Jan',0,1,'1/5/2015',0,1)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicyumowy (prac_id,rodzaj,okres_pracy_typ,okres_od,okres_do) VALUES (1,1,2,'1/1/2024','6/30/2024'),(2,1,1,'1/5/2015',NULL)")
        Assert.Equal("czas określony", k.UmowyListPrzeterminowane(#6/1/2024#, 0).Rows(0)(1))
        Dim b As DataRow = k.UmowyListPrzeterminowaneBrak(#7/1/2024#).Rows(0)
        Assert.Equal("czas określony", b(1)) : Assert.Equal(#6/30/2024#, b(2))
        Dim z As Kadry.structZatrudnienie = k.GetZatrudnienie(#6/1/2024#, False, False)
        Assert.Equal({1, 1, 1, 0}, {z.OsobyNaCzasNIeokreslony, z.pelnozatrudnieniokresowe, z.pelnozatrudnieniokresowekobiety, z.niepelnozatrudnieniokresowe})
    End Sub

    ' Headcount print: those hired and released in the year and in the month of the date are counted,
    ' and a woman on a civil contract only, in force on the day, among those not employed.
    <Fact>
    Public Sub HeadcountCountsHiredAndReleasedInYearAndMonth()
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,plec,etat,etat1,dataprzyjecia,datazwolnienia,pracodawca_typ,prac_typ) VALUES ('Kowalski','Jan',0,1,1,'3/1/2024','6/10/2024',0,1),('Wiśniewska','Ewa',1,0,1,NULL,NULL,0,2)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO umowyzlecenia (prac_id,rodzaj,datarozpoczecia,datazakonczenia) VALUES (3,1,'6/1/2024','7/31/2024'),(3,1,'1/1/2024','1/31/2024')")
        Dim z As Kadry.structZatrudnienie = New Kadry(Cs).GetZatrudnienie(#6/30/2024#, False, False)
        Assert.Equal({1, 0, 1, 1, 1, 1}, {z.PrzyjeciwRoku, z.PrzyjeciwMiesiacu, z.ZwolnieniwRoku, z.ZwolnieniwMiesiacu, z.niezatrudnioneumowa, z.niezatrudnioneumowakobiety})
    End Sub

    ' Defined pay card: a column of the defined layout sums its component calculated in the month's periods.
    <Fact>
    Public Sub DefinedPayCardColumnSumsItsComponentInTheMonth()
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeokresy (rok_id,mies_id,typ,nazwa,podstawowy,wyp_rok,wyp_miesiac) VALUES (2024,12,0,'Stand. płace',1,2024,12)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,5,1354.84),(1,1,17,24.39)")
        Dim kolumny(82) As Collection
        kolumny(2) = New Collection From {"I|5", "I|17"}
        Dim dt As DataTable = New Place().KartaWynagrodzenDefiniowanaGet(1, 1001, 2024, 12, 0, True, 0, kolumny, False)
        Assert.Equal("12", dt.Rows(0)("val1"))
        Assert.Equal(1379.23D, CDec(dt.Rows(0)("val2")))
    End Sub

    ' Hour-system attendance import: a day whose night hours are left empty still counts, and
    ' the month's row is written.
    <Fact>
    Public Sub HourSystemImportCountsAnEmptyColumnAsZero()
        ADONET.ExecuteQuery(Cs, "INSERT INTO obecnoscidetail (prac_id,data,godzinynormalne,godzinynocne,godzinyrazem,nadgodziny0,nadgodziny1,nadgodziny2,nadgodziny3,odpracowane) VALUES (1,'5/6/2024',7.3,NULL,7.3,0,0,0,0,7.3),(1,'5/7/2024',8,1,8,0,0,0,0,8)")
        Call New CzasPracy(Cs).ObecnoscSetImport(1, 2024, 5, True)
        Dim dt As DataTable = ADONET.GetQuery(Cs, "SELECT godzinynormalne,godzinynocne,dniprzepracowane FROM obecnosci WHERE prac_id=1 and rok=2024 and miesiac=5")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal({15.3D, 1D, 2D}, {CDec(dt.Rows(0)(0)), CDec(dt.Rows(0)(1)), CDec(dt.Rows(0)(2))})
    End Sub

    ' Payroll lists screen: the lists other than contract lists are those of the chosen month only.
    <Fact>
    Public Sub PayrollListsOfOneKindAreThoseOfTheMonth()
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_listaplac (deflista_id,nr,numer,nazwa,rok,mies) VALUES (1,1,'1/2024','Płace','2024','5'),(1,2,'2/2024','Płace','2024','4')")
        Assert.Equal(1, New Place().ListyPlacDataForGrid(1, 2024, 5).Rows.Count)
    End Sub

    ' Missing-examinations list: an employee with no examination of a kind is listed without dates.
    <Fact>
    Public Sub MissingExaminationListsEmployeeWithoutEntry()
        ADONET.ExecuteQuery(Cs, "INSERT INTO badania (nazwa,okreswaznoscimies) VALUES ('Okresowe',24)")
        Dim dt As DataTable = New Kadry(Cs).BadaniaListWgTerminuWaznosciBrak(#6/1/2024#, 0, 0, False)
        Assert.Equal(1, dt.Rows.Count)
        Assert.True(IsDBNull(dt.Rows(0)("datawaznosci")))
    End Sub

    Private Function LeaveRow(ByVal cp As CzasPracy) As CzasPracy.structUrlop
        Dim dt As DataTable = ADONET.GetQuery(Cs, "SELECT nalezny,wykorzystane,pozostalo FROM urlopy WHERE prac_id=1 and rok_id=2024")
        Assert.Equal(1, dt.Rows.Count)
        Return New CzasPracy.structUrlop With {.Nalezny = dt.Rows(0)(0), .Wykorzystane = dt.Rows(0)(1), .Pozostalo = dt.Rows(0)(2)}
    End Function

    ' Groups and service: a department, the hand-picked set and the service in this firm stored by StazOblicz.
    <Fact>
    Public Sub GroupsAndServiceInTheFirm()
        Dim k As New Kadry(Cs)
        ADONET.ExecuteQuery(Cs, "INSERT INTO dzialy (name) VALUES ('Biuro')")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,grupa_id,pracodawca_typ) VALUES ('Kowalski','Jan',1,1)")
        Assert.Equal(1, k.PracownicyIDFromGroup(1).Rows.Count)
        Assert.Equal(1, k.PracownicyIDFromGroup(-15).Rows.Count)
        Assert.Equal(2, k.PracownicyIDFromGroup(-1).Rows.Count)
        k.PracChoosenIdSave("2")
        Assert.Equal(2L, CLng(k.PracownicyIDFromGroup(-11).Rows(0)(0)))
        Assert.True(k.StazOblicz(1, #1/4/2025#, False))
        Dim p As New Kadry.cPracownik(1)
        Assert.Equal(10, p.Staz.FirmaLat)
        Assert.Equal(0, p.Staz.FirmaMiesiecy)
        Assert.Equal(0, p.Staz.FirmaDni)
        Assert.Equal("K", p.PlecSymbol)
        Assert.Equal("Nowak Anna", p.Name)
    End Sub
    Private Sub Okres(ByVal Rok As Integer, ByVal Mies As Integer)
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeokresy (rok_id,mies_id,rok,miesiac,typ,wyplata_nr,podstawowy,wyp_rok,wyp_miesiac,zus_rok,zus_miesiac,us_rok,us_miesiac) VALUES (" &
            Rok & "," & Mies & "," & Rok & "," & Mies & ",0,1,1," & Rok & "," & Mies & "," & Rok & "," & Mies & "," & Rok & "," & Mies & ")")
    End Sub

    ' PIT declarations job: taxpayers counted by the tax month of their advance, and the PIT-8C
    ' income per component; the pay calculation's names sit on the numbers the seed data uses.
    <Fact>
    Public Sub PitTaxpayersAndPit8cIncome()
        Assert.Equal(51, CInt(Place.enSkladnikiTraktujJako.PotrVyplataPodstawa2))   ' Do wypłaty razem
        Assert.Equal(39, CInt(Place.enSkladnikiTraktujJako.UbezpZdrow7M3))          ' Zaliczka na podatek
        Okres(2024, 3)
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Zaliczka na podatek',39)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Najem',228)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,1,120)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,2,800)")
        Dim p As New Place()
        Assert.Equal(1, p.DeklaracjaGetIlePodatnikow(2024, 3, 0))
        Assert.Equal(0, p.DeklaracjaGetIlePodatnikow(2024, 4, 0))
        Dim Rodzaje() As String = {"", "", ""}
        Dim Kwoty() As Decimal = {0D, 0D, 0D}
        p.GetPITC(1, 2024, Rodzaje, Kwoty)
        Assert.Equal("Najem", Rodzaje(0))
        Assert.Equal(800D, Kwoty(0))
        Assert.Equal("", Rodzaje(1))
    End Sub

    ' Seed components: the pay analysis's basic view shows gross, contributions, health, advance and
    ' net, and the ROR wizard and the loan instalment find their system components.
    <Fact>
    Public Sub SeedComponentsOfTheBasicAnalysisAndOfTheWizards()
        SqlServerFixture.RunScript(Cs, "kadry_default1.sql")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) SELECT 1,1,id,1 FROM placeskladniki")
        Dim Nazwy As New List(Of String)
        For Each r As DataRow In New Place().SkladnikiAnalizaDet(1, 1, 0).Rows
            Nazwy.Add(CStr(r("nazwa")))
        Next
        Assert.Equal("Brutto|Składka emerytalna (ubezpieczony)|Składka rentowa (ubezpieczony)|Składka chorobowa (ubezpieczony)|Suma składek ubezpieczonego|Składka zdrowotna|Zaliczka na podatek|Do wypłaty razem|Do wypłaty", String.Join("|", Nazwy))
        Assert.Equal(32L, New Place().PodajIdzTraktujJako(Place.enSkladnikiTraktujJako.DochodyRPO))
        Assert.Equal(31L, New Place().PodajIdzTraktujJako(Place.enSkladnikiTraktujJako.PotraceniePozyczkaKredytMies))
        Assert.Equal(37L, New Place().PodajIdzTraktujJako(Place.enSkladnikiTraktujJako.WlasneKUP))           ' pay wizard: zero author costs
        Assert.Equal(36L, New Place().PodajIdzTraktujJako(Place.enSkladnikiTraktujJako.WysokoscProgu))       ' pay wizard: apply threshold N
    End Sub

    ' Annual analysis (place.analiza.roczna): two chosen components of one name each get a column
    ' with their own amounts (the second column's name clashed with the first).
    <Fact>
    Public Sub AnnualAnalysisOfTwoComponentsOfOneName()
        Okres(2024, 3)
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa) VALUES ('Wynagrodzenie zasadnicze'),('Wynagrodzenie zasadnicze')")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,1,5000),(1,1,2,7000)")
        Dim t As DataTable = New Place().SkladnikiAnalizaRoczna(1, 2024, Place.enSkladnikiWedlugTypu.miesieczne, New Collection From {"1", "2"})
        Assert.Equal(5000D, t.Rows(2)(2))
        Assert.Equal(7000D, t.Rows(2)(3))
    End Sub

    ' Print catalogue 'Umowy zlecenia według grup' (and its siblings for the other kinds): the list
    ' keeps the contracts of the kind the catalogue names, as umowyzlecenia.rodzaj stores it.
    <Fact>
    Public Sub CivilContractListsByKind()
        ADONET.ExecuteQuery(Cs, "INSERT INTO umowyzlecenia (prac_id,rodzaj,datarozpoczecia,datazakonczenia) VALUES (1,1,'12/1/2026','12/31/2026')")
        Assert.Equal(1, New Place().UmowyZleceniaReport(2026, True, 1, Place.enUmowaZleceiaTyp.Odebrana).Rows.Count)
        Assert.Equal(0, New Place().UmowyZleceniaReport(2026, True, 1, Place.enUmowaZleceiaTyp.Wykonywana).Rows.Count)
    End Sub

    ' A contract, and a financial variable, running from the year before to the year after are listed
    ' for the year between: the yearly contract report and the variables' grid of that year.
    <Fact>
    Public Sub RowsSpanningTheWholeYearAreListedForIt()
        ADONET.ExecuteQuery(Cs, "INSERT INTO umowyzlecenia (prac_id,rodzaj,datarozpoczecia,datazakonczenia) VALUES (1,1,'12/1/2025','1/31/2027')")
        Assert.Equal(1, New Place().UmowyZleceniaReport(2026, True, 1, Place.enUmowaZleceiaTyp.Wszystkie).Rows.Count)
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_zmienne (zmn_id,grupa_id,type,wartosc,waznosc_od,waznosc_do) VALUES (25,1,1,0.018,'4/1/2025','3/31/2027')")
        Assert.Equal(1, New Place().ZmienneFinansoweDataForGrid(0, 2026).Rows.Count)
        Assert.Equal(1, New Place().ZmienneFinansoweDataForGrid(1, 2026).Rows.Count)
    End Sub

    ' Months before January are read from December of the year before (earnings certificate).
    <Fact>
    Public Sub AmountsBeforeJanuaryComeFromThePreviousYear()
        Okres(2023, 12)
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Brutto',45)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,1,1000)")
        Dim p As New Place()
        Assert.Equal(1000D, p.GetObliczonaKwotaExt(1, Place.enSkladnikiTraktujJako.Brutto, 2024, 0, 0, Place.enSkladnikiWedlugTypu.Wyplaty))
        Assert.Equal(500D, p.SrednieMiesieczneWynagrodzenie(Place.enSkladnikiTraktujJako.WynagrodzenieBrutto, 1, 2024, 1, 2, True))
    End Sub

    ' A pay formula's "@n" sums the month and the n months before it, also across the new year: in
    ' March "Brutto@4" takes November to March.
    <Fact>
    Public Sub FormulaSumOverEarlierMonthsReachesIntoThePreviousYear()
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Brutto',45)")
        For Each m As Integer() In New Integer()() {New Integer() {2025, 10}, New Integer() {2025, 11}, New Integer() {2025, 12}, New Integer() {2026, 1}, New Integer() {2026, 2}, New Integer() {2026, 3}}
            Okres(m(0), m(1))
            ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) SELECT 1,MAX(id),1,100 FROM placeokresy")
        Next
        Dim c As New KadryApplication.MyCalc(#3/1/2026#) With {.PracID = 1}
        c.Okres.Rok = 2026 : c.Okres.Miesiac = 3
        Assert.Equal(500D, c.LookIdentifier("Brutto@4"))
    End Sub

    ' GUS Z-06 job: releases counted by how the contract ended, women apart; part-timers left out.
    <Fact>
    Public Sub ReleasesByTheWayTheContractEnded()
        ADONET.ExecuteQuery(Cs, "UPDATE pracownicy SET datazwolnienia='6/30/2024' WHERE id=1")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicyumowy (prac_id,rodzaj,rozwiazana,rozw_typ,rozw_data) VALUES (1,1,1,4,'6/30/2024')")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,plec,etat,etat1,datazwolnienia) VALUES ('Kowal','Jan',0,1,2,'7/31/2024')")
        Dim k As New Kadry(Cs)
        Assert.Equal(1, k.GetPelnozatrudnieniZwolnieni(2024, False))
        Assert.Equal(1, k.GetPelnozatrudnieniZwolnieniWypowiedzenie(2024, 1, True))
        Assert.Equal(1, k.GetPelnozatrudnieniZwolnieniWypowiedzenie(2024, 2, False))
        Assert.Equal(0, k.GetPelnozatrudnieniZwolnieniWypowiedzenie(2024, 3, False))
        Assert.Equal(0, k.GetPelnozatrudnieniZwolnieni(2023, False))
    End Sub

    ' GUS Z-06 job, total row: the pay of those on a contract of employment, manual posts apart; a
    ' civil contractor taken on in the year is no hire.
    <Fact>
    Public Sub GusTotalRowIsTheContractsOfEmployment()
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,plec,etat,etat1,dataprzyjecia,glownemiejscepracy,pracodawca_typ,prac_typ) VALUES ('Zlecony','Jan',0,1,1,'12/1/2024',1,0,2)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Brutto',45)")
        Okres(2024, 12)
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,1,5000)")
        Dim p As New Place()
        Assert.Equal(5000D, p.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.Brutto, 2024, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok))
        Assert.Equal(0D, p.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.Brutto, 2024, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok))
        Assert.Equal(0, New Kadry(Cs).GetPelnozatrudnieniPrzyjeci(2024))
    End Sub

    ' GUS DG-1 job: gross, the insured's contributions and the tax advance are the kinds the pay
    ' calculation writes; the employer's Labour Fund contribution is no part of the gross.
    <Fact>
    Public Sub Dg1ReadsTheCalculatedGrossContributionsAndAdvance()
        Okres(2026, 12)
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Brutto',45),('Suma składek ubezpieczonego',77),('Zaliczka na podatek',39),('Składka na Fundusz Pracy',75)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,1,5000),(1,1,2,685.5),(1,1,3,188),(1,1,4,122.5)")
        Dim p As New Place(), Kw = Function(t As Place.enSkladnikiTraktujJako) p.GetObliczonaKwotaExt(-13, t, 2026, 12, 12, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac)
        Assert.Equal(5000D, Kw(Place.enSkladnikiTraktujJako.SkInb_BRUTTO_minus_NZAL_minus_DEL) - Kw(Place.enSkladnikiTraktujJako.SkInb__PLATNIK__FP))
        Assert.Equal(685.5D, Kw(Place.enSkladnikiTraktujJako.WAR_skladki_ZUS))
        Assert.Equal(188D, Kw(Place.enSkladnikiTraktujJako.WAR_PODATEK_DOCHODOWY))
    End Sub

    ' Sickness paid late: a February absence paid in March is paid for all its days to March's end.
    <Fact>
    Public Sub AbsenceDaysPaidInALaterMonth()
        ADONET.ExecuteQuery(Cs, "INSERT INTO nieobecnosci (prac_id,typ,data_od,data_do,platna_rok,platna_mies) VALUES (1," & CInt(CzasPracy.enNieobecnosciTypy.Chorobowe) & ",'2/26/2024','3/4/2024',2024,3)")
        Dim n As CzasPracy.structNieobecnosc = New CzasPracy(Cs).NieobecnosciGet(1, 2024, 3, CzasPracy.enGrupyNieobecnosci.NieUwzgledniaj, CzasPracy.enNieobecnosciTypy.Chorobowe, "")
        Assert.Equal(4D, n.DniNieobecnosci)
        Assert.Equal(8D, n.DniNieobecnosciOpoznione)
    End Sub
    ' RMUA job: the breaks in contributions are the month's coded absences, cut to the month.
    <Fact>
    Public Sub RmuaBreaksAreCodedAbsencesCutToTheMonth()
        ADONET.ExecuteQuery(Cs, "INSERT INTO nieobecnosci (prac_id,typ,data_od,data_do,kodnieobecnosci) VALUES (1," & CInt(CzasPracy.enNieobecnosciTypy.Urlopbezplatny) & ",'2/20/2024','3/5/2024','111')")
        Nieobecnosc(CzasPracy.enNieobecnosciTypy.UrlopWypoczynkowy, "3/11/2024", "3/12/2024")
        Dim t As DataTable = New CzasPracy(Cs).NieobecnosciwMiesiacuzKodemNieobecnosci(1, 2024, 3)
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("01.03.2024", t.Rows(0)(0))
        Assert.Equal("05.03.2024", t.Rows(0)(1))
        Assert.Equal("111", t.Rows(0)(2))
    End Sub
    ' Pay calculation job, leave equivalent: fixed pay of the month plus the three months' variable
    ' pay averaged, over the coefficient 20.83, for 8 hours (one day); or averaged over the months
    ' that had variable pay.
    <Fact>
    Public Sub LeaveEquivalentFromFixedAndAveragedVariablePay()
        Okres(2024, 1) : Okres(2024, 2) : Okres(2024, 3)
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_zmienne (zmn_id,wartosc,waznosc_od,waznosc_do) VALUES (" & CInt(Place.enStaleFinansowe.ekwiwalent_za_urlop_wsp) & ",20.83,'1/1/2024','12/31/2024')")
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,staly,dod_srdurlop) VALUES ('Zasadnicze',0,1)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,staly,dod_srdurlop) VALUES ('Premia',1,1)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,3,1,4000)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,2,2,600)")
        Dim o As New Place.structOkres With {.ID = 3, .Rok = 2024, .Miesiac = 3}
        Dim p As New Place()
        Assert.Equal(201.63D, p.GetEkwiwalentZaUrlop(1, o, 8D, False, False, Place.enSkladnikiWedlugTypu.EkwiwW_granatMiesieczne, False, False))
        Assert.Equal(220.84D, p.GetEkwiwalentZaUrlop(1, o, 8D, False, False, Place.enSkladnikiWedlugTypu.EkwiwW_granatMiesieczne, True, False))
    End Sub
    ' GUS Z-06 job: hours not worked in the year, by the listed absence types, manual posts apart.
    <Fact>
    Public Sub HoursNotWorkedInTheYearByGroup()
        Nieobecnosc(CzasPracy.enNieobecnosciTypy.Chorobowe, "3/4/2024", "3/8/2024")
        Nieobecnosc(CzasPracy.enNieobecnosciTypy.UrlopWypoczynkowy, "12/30/2024", "1/3/2025")
        Dim cp As New CzasPracy(Cs)
        Dim Typy() As CzasPracy.enNieobecnosciTypy = {CzasPracy.enNieobecnosciTypy.Chorobowe, CzasPracy.enNieobecnosciTypy.UrlopWypoczynkowy}
        Assert.Equal(56D, cp.NieobecnosciCzasWRoku(-21, 2024, False, Typy, True))      ' 5 days and 30-31 Dec
        Assert.Equal(0D, cp.NieobecnosciCzasWRoku(-22, 2024, False, Typy, True))
    End Sub
    ' New firm (kadry_default1.sql): the year's constants the pay calculation, PIT-40 and the income certificates read are there, and the
    ' first-start wizard is wanted at start only until the year has its holidays, periods and accident rate.
    <Fact>
    Public Sub NewFirmConstantsAndFirstStartWizard()
        SqlServerFixture.RunScript(Cs, "kadry_default1.sql")
        Dim p As New Place()
        Assert.Equal(0.1952D, p.StalaFinansowaGet(Place.enStaleFinansowe.ubezpieczenie_emerytalne_procent, #12/1/2026#, False))
        Assert.Equal(4806D, p.StalaFinansowaGet(Place.enStaleFinansowe.Wynagrodzenie_minimalne, #12/1/2026#, False))
        Assert.Equal(3600D, p.StalaFinansowaGet(Place.enStaleFinansowe.KwotaZmniejszajacaPodatek, #12/31/2026#, False))
        Assert.Equal(0.32D, p.StalaFinansowaGet(Place.enStaleFinansowe.IPIT1_PS2, #12/1/2026#, False))
        Assert.True(p.StaleFinansoweGetHT(False, #12/1/2026#).ContainsKey("K" & CInt(Place.enStaleFinansowe.ZaswiadczeniaOZarobkachMetodaKasowa)))
        Dim k As New Kadry(Cs)
        Assert.True(k.TestyWaznosciWymagane(#12/14/2026#))
        Call New CzasPracy(Cs).WolneWKalendarzuSet(0, 2026)
        Okres(2026, 12)
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_zmienne (zmn_id,grupa_id,type,wartosc,waznosc_od,waznosc_do) VALUES (25,2,1,0.018,'4/1/2026','3/31/2027')")
        Assert.False(k.TestyWaznosciWymagane(#12/14/2026#))
    End Sub
    ' Pay calculation job, sick pay and benefits: a new firm's system components are of the kinds
    ' GetZasilek's cases price (sick pay 80%, sickness benefit, maternity) and the daily sickness base it reads.
    <Fact>
    Public Sub NewFirmBenefitComponentsAreTheKindsTheCalculationPrices()
        SqlServerFixture.RunScript(Cs, "kadry_default1.sql")
        For Each t As Place.enSkladnikiTraktujJako In {Place.enSkladnikiTraktujJako.ZasilekChorobowyNaDziecko, Place.enSkladnikiTraktujJako.ZasilekWGranicachPoOdliczeniach,
                                                       Place.enSkladnikiTraktujJako.ZasilekPielegnacyjny5_3, Place.enSkladnikiTraktujJako.PodstawaChorobowa,
                                                       Place.enSkladnikiTraktujJako.DniChoroby, Place.enSkladnikiTraktujJako.DniUrlopu}
            Assert.NotEmpty(ADONET.GetQuery(Cs, "SELECT id FROM placeskladniki WHERE systemowy=1 and traktuj_jako=" & CInt(t), True).Rows)
        Next
    End Sub
    ' Płace → Listy płac, contract list (Lista umów zleceń): its people are those with a bill in the
    ' period, not those with calculated pay.
    <Fact>
    Public Sub ContractPayListTakesThePeopleWithABill()
        ADONET.ExecuteQuery(Cs, "INSERT INTO umowyzleceniarachunki (prac_id,okres_id,kwota_brutto) VALUES (1,24,3000)")
        Dim k As New Kadry(Cs)
        Assert.Equal(1, k.PracownicyIDFromGroupFIltr(-2, 5, Nothing, 24).Rows.Count)
        Assert.Equal(0, k.PracownicyIDFromGroupFIltr(-2, 4, Nothing, 24).Rows.Count)
    End Sub
    ' Pay calculation job, sickness base: the pay wizard's standard pay counts to the month's
    ' sickness base ("Podstawa średnia (choroba)"), which the sick pay of a later month averages.
    <Fact>
    Public Sub StandardPayCountsToTheSicknessBase()
        Okres(2026, 10)
        Dim p As New Place()
        Dim Id As Long = p.SkladnikStandardAdd(Place.enSkladnikiStandardowe.Zasadnicza, "", 5000, False)
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc,skl_wartosc2) VALUES (1,1," & Id & ",5000,5000)")
        Dim Ob As New CzasPracy.StructObecnoscGodziny With {.DniPrzepracowane = 22}
        Dim Kal As New CzasPracy.structKalendarz With {.DniRobocze = 22}
        Assert.Equal(5000D, p.SrednieDzienneWynagrodzenieChorobaOblicz(1, 1, Ob, New CzasPracy.structNieobecnosciObliczeniowe, Kal))
    End Sub
    ' Sickness base, supplemented pay: a component cut for absence is scaled from the days worked
    ' (kind 4) to the working days (kind 2); a month with no days worked keeps the amount as it is.
    <Fact>
    Public Sub SupplementedPayScalesToTheWorkingDaysAndKeepsAMonthWithNoDaysWorked()
        Okres(2026, 10) : Okres(2026, 11)
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako,dec_urlop,dec_choroba) VALUES ('Dni robocze',2,0,0),('Dni przepracowane',4,0,0),('Zasadnicza',0,0,1)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,1,20),(1,1,2,10),(1,1,3,2500),(1,2,1,20),(1,2,3,300)")
        Dim Uzupelniana As Reflection.MethodInfo = GetType(Place).GetMethod("GetObliczonaKwotaUzupelniana", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim p As New Place()
        Assert.Equal(5000D, CDec(Uzupelniana.Invoke(p, {1L, 2026, 10, "skl.id=3"})))
        Assert.Equal(300D, CDec(Uzupelniana.Invoke(p, {1L, 2026, 11, "skl.id=3"})))
    End Sub
    ' Full pay list and income certificates 1 and 3: a new firm computes the kinds the list's days, hours
    ' and leave pay columns read, added to nothing, and the certificates' net is the month's "Do wypłaty razem".
    <Fact>
    Public Sub NewFirmFillsThePayListColumnsAndTheCertificatesNet()
        SqlServerFixture.RunScript(Cs, "kadry_default1.sql")
        For Each t As Integer In {2, 4, 8, 83}
            Assert.NotEmpty(ADONET.GetQuery(Cs, "SELECT id FROM placeskladniki WHERE systemowy=1 and dod_brutto=0 and dod_dowyplaty=0 and traktuj_jako=" & t, True).Rows)
        Next
        Okres(2026, 12)
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,73,4312.28)")
        Assert.Equal(4312.28D, New Place().GetObliczonaKwotaExt(1, Place.enSkladnikiTraktujJako.WynagrodzenieNetto, 2026, 12, 12, Place.enSkladnikiWedlugTypu.Wyplata, Place.enOkresTyp.MR, False, 0, ""))
    End Sub
    ' Pay calculation job, leave: the standard pay is cut for leave hours (dec_urlop), and a new firm
    ' pays the paid leave back from the fixed pay (the leave base and leave pay kinds the calculation reads).
    <Fact>
    Public Sub StandardPayIsCutForLeaveAndANewFirmPaysItBack()
        SqlServerFixture.RunScript(Cs, "kadry_default1.sql")
        Dim Id As Long = New Place().SkladnikStandardAdd(Place.enSkladnikiStandardowe.Zasadnicza, "", 7000, False)
        Assert.True(CBool(ADONET.GetQuery(Cs, "SELECT dec_urlop FROM placeskladniki WHERE id=" & Id, True).Rows(0)(0)))
        For Each t As Place.enSkladnikiTraktujJako In {Place.enSkladnikiTraktujJako.Skl_ilos_godz, Place.enSkladnikiTraktujJako.UrlopWynagrodzenieStale}
            Assert.NotEmpty(ADONET.GetQuery(Cs, "SELECT id FROM placeskladniki WHERE systemowy=1 and traktuj_jako=" & CInt(t), True).Rows)
        Next
    End Sub
    ' Płace → Ustawienia płac → Składniki płacowe: a component's stored rounding (placeskladniki.zaokr)
    ' is shown as its item of the dictionary "skladnik.zaokr", whose keys have four decimals.
    <Fact>
    Public Sub ComponentShowsItsStoredRounding()
        SqlServerFixture.RunScript(Cs, "kadry_default1.sql")
        ADONET.ExecuteQuery(Cs, "UPDATE placeskladniki SET zaokr=0.1 WHERE id=2")
        Using f As New KadryApplication.frmPlaceDefSkladniki
            Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            f.GetType().GetMethod("frmPracDane_Load", flags).Invoke(f, {f, EventArgs.Empty})
            Dim m As Lanlerix.Controls.dsTextBoxManager = f.GetType().GetProperty("Manager", flags).GetValue(f)
            Dim Zaokr As Lanlerix.Controls.dsComboBox = f.Controls.Find("dsZaokr", True)(0)
            Dim Pokaz = Function(Id As Integer) As String
                            m.ParameterCollection("@id").Value = Id
                            m.CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", False)
                            Return Zaokr.Text
                        End Function
            Assert.Equal("Do 1 grosza", Pokaz(1))
            Assert.Equal("Do 10 groszy", Pokaz(2))
        End Using
    End Sub
    ' Pay calculation job, an owner: his components (group 7) hold no FP base, so his Labour Fund
    ' contribution is charged on his social base, 2.45% of 5652 for a man of 56 in December 2026.
    <Fact>
    Public Sub OwnerPaysTheLabourFundOnHisSocialBase()
        SqlServerFixture.RunScript(Cs, "kadry_default1.sql")
        Okres(2026, 12)
        ADONET.ExecuteQuery(Cs, "UPDATE pracownicy SET plec=0,dataurodz='5/10/1970',pracodawca_typ=1,ubezpspol_emer=1,ubezpspol_emer_f=3,ubezpspol_fp=1 WHERE id=1")
        ' The form's own constructor reads the firm list, so the calculation's state is set on a bare instance.
        Dim t As Type = GetType(KadryApplication.frmPlaceObliczanie), Fl = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim f As Object = Runtime.Serialization.FormatterServices.GetUninitializedObject(t)
        t.GetField("PlaceLogic", Fl).SetValue(f, New Place())
        t.GetField("Pracownik", Fl).SetValue(f, New Kadry.cPracownik(1))
        t.GetField("_currentOkres", Fl).SetValue(f, New Place.structOkres With {.ID = 1, .Rok = 2026, .Miesiac = 12, .ZusRok = 2026, .ZusMiesiac = 12, .WyplataRok = 2026, .WyplataMiesiac = 12, .WyplataDzien = 31})
        t.GetField("TemporaryObliczone", Fl).SetValue(f, New Hashtable From {{"K" & CInt(Place.enSkladnikiTraktujJako.ZusPodstEmerytRent), 5652D}})
        t.GetMethod("ZusPolicz", Fl).Invoke(f, {1})
        Dim Zus As Place.structZUS = t.GetField("PracZUS", Fl).GetValue(f)
        Assert.Equal(1103.27D, Zus.SklEmerytUB)
        Assert.Equal(138.47D, Zus.SklFP)
    End Sub
End Class
