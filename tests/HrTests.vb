Imports Xunit
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic

' HR jobs (Kadry menu) on a firm's Kadry database made by the program's script (kadry.sql), through
' the SQL Server stand-in: the employee record, the contracts and the tax-office grid.
<Collection("SqlServer")>
Public Class HrTests
    Implements IDisposable

    Private ReadOnly F As SqlServerFixture
    Private ReadOnly Cs As String
    Private Shared Licznik As Integer
    Private ReadOnly Kultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New(ByVal Fixture As SqlServerFixture)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        F = Fixture
        Licznik += 1
        Dim Db As String = "Hr" & Licznik & "_Kadry"
        Assert.Equal(-1, ADONET.ExecuteQuery(F.ConnectionString(""), "CREATE DATABASE [" & Db & "]", True))
        Dim Script As String = System.IO.File.ReadAllText(Skrypt())
        For Each batch As String In Script.Replace(vbCrLf, vbLf).Split(New String() {vbLf & "GO" & vbLf}, StringSplitOptions.None)
            If batch.Trim() <> "" Then ADONET.ExecuteQuery(F.ConnectionString(Db), batch.Trim(), True)
        Next
        Cs = F.ConnectionString(Db)
        Zmienne.DBServerName = F.ServerName : Zmienne.DatabaseName = Db
        Zmienne.Authorization = 1 : Zmienne.Login = SqlServerFixture.Login : Zmienne.Password = SqlServerFixture.Password
        ADONET.ExecuteQuery(Cs, "INSERT INTO dzialy (name) VALUES ('Biuro')")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (numerkartoteki,nazwisko,imie1,pesel,dataurodz,dataprzyjecia,grupa_id,pracodawca_typ) VALUES ('7','Kowalski','Jan','44051401458','5/14/1944','1/1/2024',1,0)")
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

    ' pracownicy.dane: a saved employee is found by PESEL, counts as employed and bumps the next card number.
    <Fact>
    Public Sub SavedEmployeeIsFoundByPeselAndCounted()
        Dim k As New Kadry(Cs)
        Assert.True(k.SprCzyJestPesel(" 44051401458 "))
        Assert.False(k.SprCzyJestPesel(""))
        Assert.Equal(1, k.PracownicyNieZwolnieniCount())
        Assert.Equal("8", k.GetMaxNumerKartoteki())
        Assert.Equal("KOWALSKI JAN", New Kadry.cPracownik(1).Name.ToUpper)
    End Sub

    ' pracownicy.umowy: only contracts (rodzaj 1) are listed, and the filter splits in force from ended.
    <Fact>
    Public Sub ContractsListFiltersOnTermination()
        Dim k As New Kadry(Cs)
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicyumowy (prac_id,rodzaj,dataumowy,rozwiazana) VALUES (1,1,'1/1/2024',0)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicyumowy (prac_id,rodzaj,dataumowy,rozwiazana) VALUES (1,1,'1/1/2023',1)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicyumowy (prac_id,rodzaj,dataumowy,umowa_id) VALUES (1,3,'6/1/2024',1)")
        Assert.Equal(2, k.UmowyListShort(1, 0).Rows.Count)
        Assert.StartsWith("Umowa z ", CStr(k.UmowyListShort(1, 1).Rows(0)("name")))
        Assert.Contains("2024", CStr(k.UmowyListShort(1, 1).Rows(0)("name")))
        Assert.Equal(1, k.UmowyListShort(1, 2).Rows.Count)
    End Sub

    ' pracownicy.urzedy: the form puts dictionaries on grid columns 2, 4, 5, 6 and 9 (bank, tax office,
    ' PIT id, tax duty, place of work); the grid and its data must have those columns there.
    <Fact>
    Public Sub TaxOfficeGridHasTheColumnsTheFormFills()
        Dim k As New Kadry(Cs)
        Dim g As New Lanlerix.Controls.dsGrid
        k.UrzedyInitGrid(g)
        Assert.Equal(10, g.Columns.Count)
        Assert.Equal("Bank", g.Columns(2).Text)
        Assert.Equal("Urząd skarbowy", g.Columns(4).Text)
        Assert.Equal("Miejsce pracy", g.Columns(9).Text)
        Dim dt As DataTable = k.UrzedyDataForGrid(-1)
        Assert.Equal(g.Columns.Count + 1, dt.Columns.Count)
        Assert.Equal("bank_id", dt.Columns(3).ColumnName.ToLower)
    End Sub

    ' K:menadzer.dokumentow: a document the employee already has gets the new state and dates, not a second copy.
    <Fact>
    Public Sub DocumentsWizardUpdatesADocumentTheEmployeeHas()
        Dim k As New Kadry(Cs)
        k.MdPracDokWprowadz(enTypWyboruOsoby.Jeden, 1, 5, 1, #1/10/2025#, #1/10/2026#)
        k.MdPracDokWprowadz(enTypWyboruOsoby.Jeden, 1, 5, 4, #2/20/2025#, Nothing)
        Dim t As DataTable = ADONET.GetQuery(Cs, "SELECT stan, data_wystawienia, data_waznosci FROM md_dokumentypracownika WHERE prac_id=1 AND dok_id=5")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal(4, CInt(t.Rows(0)(0)))
        Assert.Equal(#2/20/2025#, CDate(t.Rows(0)(1)))
        Assert.True(IsDBNull(t.Rows(0)(2)))
    End Sub

    ' Czas pracy → Dni zasiłkowe (pracownicy.dnizasilkowe): for an employee whose days come from a sick
    ' absence the year's row is stored, so the form's refresh finds it instead of calling itself again.
    <Fact>
    Public Sub BenefitDaysRowIsStoredForASickAbsence()
        ADONET.ExecuteQuery(Cs, "INSERT INTO nieobecnosci (prac_id,typ,data_od,data_do) VALUES (1,1,'12/7/2026','12/11/2026')")
        Call New CzasPracy(Cs).DniZasilkoweAdd(1, 2026)
        Dim t As DataTable = ADONET.GetQuery(Cs, "SELECT chorobowew FROM dnizasilkowe WHERE prac_id=1 AND rok=2026")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal(5, CInt(t.Rows(0)(0)))
    End Sub

    ' Płace → Obliczanie wypłat: a system component treated as months of service in the firm (StazMies) takes
    ' the months of this firm's service, 2 years 11 months here, not those of the whole service with the
    ' earlier job, 5 years 2 months (it gave 2, the same as the total's months).
    <Fact>
    Public Sub SeniorityMonthsComponentCountsServiceInThisFirm()
        ADONET.ExecuteQuery(Cs, "INSERT INTO HistoriaZatrudnienia (prac_id,data_od,data_do,staz_tafirma) VALUES (1,'1/1/2010','3/31/2012',0)")
        Assert.True(New Kadry(Cs).StazOblicz(1, #12/17/2026#))
        Dim t As Type = GetType(KadryApplication.frmPlaceObliczanie), Fl = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim f As Object = Runtime.Serialization.FormatterServices.GetUninitializedObject(t)
        t.GetField("Pracownik", Fl).SetValue(f, New Kadry.cPracownik(1))
        t.GetField("TemporaryObliczone", Fl).SetValue(f, New Hashtable)
        Dim Def As New DataTable
        Def.Columns.Add("traktuj_jako", GetType(Integer)) : Def.Columns.Add("zaokr", GetType(Decimal))
        Def.Columns.Add("potracenie", GetType(Boolean)) : Def.Columns.Add("kontrola", GetType(Boolean))
        Def.Rows.Add(CInt(Place.enSkladnikiTraktujJako.StazMies), 0.01D, False, False)
        Def.Rows.Add(CInt(Place.enSkladnikiTraktujJako.StazOgolemMies), 0.01D, False, False)
        For Each R As DataRow In Def.Rows
            t.GetMethod("ObliczSystemowy", Fl).Invoke(f, {R, Activator.CreateInstance(t.GetNestedType("structSkladnik", Reflection.BindingFlags.NonPublic))})
        Next
        Dim Obliczone As Hashtable = t.GetField("TemporaryObliczone", Fl).GetValue(f)
        Assert.Equal(11D, CDec(Obliczone("K" & CInt(Place.enSkladnikiTraktujJako.StazMies))))
        Assert.Equal(2D, CDec(Obliczone("K" & CInt(Place.enSkladnikiTraktujJako.StazOgolemMies))))
    End Sub

    ' Runs a job on a thread of its own and waits for it: a job that stops on an error box never ends there.
    ' The program's own thread has dates as dd-MM-yyyy by then (Formating.GetFormatToShow sets it).
    Private Shared Function KonczySieBezOknaBledu(ByVal Praca As Action) As Boolean
        Dim Watek As New Threading.Thread(Sub()
                                              Formating.GetFormatToShow(GetType(String), "x")
                                              Praca()
                                          End Sub) With {.IsBackground = True}
        Watek.Start()
        Return Watek.Join(60000)
    End Function

    ' Firma → Eksport / Import danych pracowników: the leave rows come back with the imported person's new id.
    <Fact>
    Public Sub ImportedEmployeeKeepsHisLeaveRows()
        ADONET.ExecuteQuery(Cs, "INSERT INTO urlopy (prac_id,rok_id,nalezny,z_zeszlego,razem_nalezny,wykorzystane,pozostalo) VALUES (1,2026,20,0,20,0,20)")
        Dim Plik As String = System.IO.Path.GetTempFileName()
        Dim Tablice(,) As String = {{"pracownicy", "Urlopy"}, {"SELECT * FROM pracownicy WHERE id=1", "SELECT * FROM Urlopy WHERE prac_id=1"}}
        Call New DBXML().TablesSqlSave(Cs, Tablice, Plik)
        ' Before the schema held urlopy.id the import stopped on an error box.
        Assert.True(KonczySieBezOknaBledu(Sub() Call New DBXML().TableLoad(Cs, Plik)))
        Dim Urlop As CzasPracy.structUrlop = New CzasPracy(Cs).UrlopyGetDni(2, 2026)
        Assert.True(Urlop.IsObliczony)
        Assert.Equal(20D, Urlop.Nalezny)
    End Sub

    ' Czas pracy → Urlopy (frmPracUrlop): Nowe dane, typed figures, Przelicz, Zachowaj zmiany saves them as
    ' the person's one row of the year; the other person's row stays.
    <Fact>
    Public Sub LeaveCardSavesTypedFiguresAsThePersonsRow()
        ADONET.ExecuteQuery(Cs, "INSERT INTO urlopy (prac_id,rok_id,nalezny,z_zeszlego,razem_nalezny,wykorzystane,pozostalo) VALUES (1,2026,24,0,24,5,19)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO urlopy (prac_id,rok_id,nalezny,z_zeszlego,razem_nalezny,wykorzystane,pozostalo) VALUES (2,2026,20,0,20,0,20)")
        ' Before SqlInsert was set the save stopped on an error box.
        Assert.True(KonczySieBezOknaBledu(Sub()
                                              Using f As New KadryApplication.frmPracUrlop
                                                  Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                                                  f.GetType().GetMethod("frm_Load", flags).Invoke(f, {f, EventArgs.Empty})
                                                  Dim m As Lanlerix.Controls.dsTextBoxManager = f.GetType().GetProperty("Manager", flags).GetValue(f)
                                                  m.ParameterCollection("@prac_id").Value = 1 : m.ParameterCollection("@rok_id").Value = 2026
                                                  m.CommandClick(Lanlerix.Controls.Stale.CommandType.Add, "", False)
                                                  CType(f.Controls.Find("dsNALEZNY", True)(0), Lanlerix.Controls.dsTextBox).Value = 24
                                                  CType(f.Controls.Find("dsPRZYSLUGUJEOD", True)(0), Lanlerix.Controls.dsTextBox).Value = #2/1/2026#
                                                  CType(f.Controls.Find("dsZ_ZESZLEGO", True)(0), Lanlerix.Controls.dsTextBox).Value = 3
                                                  CType(f.Controls.Find("dsWYKORZYSTANE", True)(0), Lanlerix.Controls.dsTextBox).Value = 5
                                                  f.GetType().GetMethod("Przelicz", flags).Invoke(f, Nothing)
                                                  m.CommandClick(Lanlerix.Controls.Stale.CommandType.OK, "", False)
                                              End Using
                                          End Sub))
        Assert.Equal(1, CInt(ADONET.GetQuery(Cs, "SELECT count(*) FROM urlopy WHERE prac_id=1 AND rok_id=2026").Rows(0)(0)))
        Dim Urlop As CzasPracy.structUrlop = New CzasPracy(Cs).UrlopyGetDni(1, 2026)
        Assert.Equal({24D, 3D, 27D, 5D, 22D}, {Urlop.Nalezny, Urlop.Z_zeszlego, Urlop.RazemNalezny, Urlop.Wykorzystane, Urlop.Pozostalo})
        Assert.Equal(#2/1/2026#, CDate(ADONET.GetQuery(Cs, "SELECT przyslugujeod FROM urlopy WHERE prac_id=1 AND rok_id=2026").Rows(0)(0)))
        Assert.Equal(20D, New CzasPracy(Cs).UrlopyGetDni(2, 2026).Pozostalo)
    End Sub
End Class
