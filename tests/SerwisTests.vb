Imports Xunit
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic

' Configuration, service and presentation jobs: the report queries of "raporty"/"raport"
' (Logic.Reports, named in Kadryreports.xml) on a firm's Kadry database made by kadry.sql.
<Collection("SqlServer")>
Public Class SerwisTests
    Implements IDisposable

    Private ReadOnly F As SqlServerFixture
    Private ReadOnly Cs As String
    ''' <summary>
    ''' Shared across instances, and xUnit creates a new instance for each test, so every test gets
    ''' its own database name: Serwis1_Kadry, then Serwis2_Kadry, and so on.
    ''' </summary>
    Private Shared Licznik As Integer
    ''' <summary>
    ''' Field initializers run before the constructor body, so this holds the thread's culture from
    ''' before the switch to pl-PL, and Dispose puts it back.
    ''' </summary>
    Private ReadOnly Kultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    Public Sub New(ByVal Fixture As SqlServerFixture)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        F = Fixture
        Licznik += 1
        Dim Db As String = "Serwis" & Licznik & "_Kadry"
        ' The test fails here, before the script runs, unless creating the database returns -1.
        Assert.Equal(-1, ADONET.ExecuteQuery(F.ConnectionString(""), "CREATE DATABASE [" & Db & "]", True))
        Dim Script As String = System.IO.File.ReadAllText(DataFile("kadry.sql"))
        ' Line endings are reduced to LF first, so the script splits at lines holding only GO
        ' whether it was saved with CRLF or LF endings.
        For Each batch As String In Script.Replace(vbCrLf, vbLf).Split(New String() {vbLf & "GO" & vbLf}, StringSplitOptions.None)
            If batch.Trim() <> "" Then ADONET.ExecuteQuery(F.ConnectionString(Db), batch.Trim(), True)
        Next
        Cs = F.ConnectionString(Db)
        ' The code under test (Reports, Kadry) reads these shared settings rather than Cs, so they
        ' must point at this test's database before any test body runs.
        Zmienne.DBServerName = F.ServerName : Zmienne.DatabaseName = Db
        Zmienne.Authorization = 1 : Zmienne.Login = SqlServerFixture.Login : Zmienne.Password = SqlServerFixture.Password
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = Kultura
    End Sub

    ''' <summary>
    ''' Climbs from the test's base directory one folder at a time until
    ''' 003_KadryApplication/src/Data holds the file. TrimEnd stops a trailing separator from making
    ''' GetDirectoryName return the same folder, so "C:\a\b\" becomes "C:\a". At the root
    ''' GetDirectoryName gives Nothing, and the loop ends with FileNotFoundException.
    ''' </summary>
    Private Shared Function DataFile(ByVal Name As String) As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        While d IsNot Nothing
            Dim f As String = System.IO.Path.Combine(d, "003_KadryApplication", "src", "Data", Name)
            If System.IO.File.Exists(f) Then Return f
            d = System.IO.Path.GetDirectoryName(d.TrimEnd(System.IO.Path.DirectorySeparatorChar))
        End While
        Throw New System.IO.FileNotFoundException(Name)
    End Function

    Private Function Raport(ByVal Name As String, ByVal Data As Date) As DataTable
        Dim r As New Reports
        r.Name = Name
        Dim p As New Hashtable
        p.Add("pracid", 1L) : p.Add("groupid", -1L) : p.Add("data", Data)
        ' Year and month are taken from Data, so 15 March 2026 gives rok 2026 and miesiac 3, the
        ' period of the obecnosci row inserted below.
        p.Add("rok", Data.Year) : p.Add("miesiac", Data.Month)
        r.SetParameters(p)
        Return r.DataTable
    End Function

    ' Every report of the catalogue runs and lists the one employee (a woman) whose data fits it.
    <Fact>
    Public Sub KazdyRaportKatalogu()
        ' Every table a catalogue report reads gets one matching row for employee 1, dated around
        ' March 2026.
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,plec,etat,etat1,dataurodz,dataprzyjecia,datazwolnienia,staz_l,staz_m,pracodawca_typ,prac_typ,pierwsza_praca,kod_ubezpieczenia,dziennanormaczp,szk_wyksztalcenie_id,grupa_id,dokrodz) " &
                             "VALUES ('Nowak','Anna',1,1,1,'3/2/1960','3/1/2026','3/20/2026',20,0,0,1,1,'011012',8,1,1,1)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO dzialy (name) VALUES ('Biuro')")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicyrodzina (prac_id,nazwisko,imie1,pokrewienstwo,dataurodz) VALUES (1,'Nowak','Ola','11','6/1/2026')")
        ADONET.ExecuteQuery(Cs, "INSERT INTO urlopy (prac_id,rok_id,nalezny,z_zeszlego,razem_nalezny,wykorzystane,pozostalo,urlopuzupelniajacy,urlopszkoleniowy,urlopszkoleniowy_nalezny) VALUES (1,2026,160,40,200,16,184,0,2,6)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO obecnosci (prac_id,rok,miesiac,nadgodziny0,nadgodziny1,nadgodziny2,nadgodziny3) VALUES (1,2026,3,1,2,0,0)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO nieobecnosci (prac_id,typ,data_od,data_do,dninb,dninbr,godzinnbr) VALUES (1,35,'3/2/2026','3/4/2026',3,3,24)")
        ' One contract for each period type 0, 1 and 2.
        For Each typ As Integer In New Integer() {0, 1, 2}
            ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicyumowy (prac_id,okres_pracy_typ,datazatrudnienia,okres_od,okres_do) VALUES (1," & typ & ",'1/5/2026','1/5/2026','6/30/2026')")
        Next
        Dim Katalog As New System.Xml.XmlDocument
        Katalog.Load(DataFile("Kadryreports.xml"))
        Dim Nazwy As New List(Of String)
        ' Items under the headers section are skipped, and each remaining item's value attribute
        ' is the report name passed to Raport.
        For Each n As System.Xml.XmlElement In Katalog.SelectNodes("/sections/section[@name!='headers']/item")
            Nazwy.Add(n.GetAttribute("value"))
        Next
        ' Pins the catalogue size, so adding or removing a report fails here rather than silently
        ' changing what is run.
        Assert.Equal(38, Nazwy.Count)
        Dim Puste As New List(Of String)
        For Each Nazwa As String In Nazwy
            Dim dt As DataTable = Raport(Nazwa, #3/15/2026#)
            ' Only pracownicy.mezczyzni expects zero rows, because the one employee has plec 1.
            ' Mismatches are collected as "name=count", so a single failure lists every report
            ' that is off.
            If dt.Rows.Count <> IIf(Nazwa = "pracownicy.mezczyzni", 0, 1) Then Puste.Add(Nazwa & "=" & dt.Rows.Count)
        Next
        Assert.Empty(Puste)
    End Sub

    ' The field dictionary (frmDictionary): each value of the column once, blanks left out, in order.
    <Fact>
    Public Sub SlownikPolaBezPustychIPowtorzen()
        ' Repeats a value and includes an empty string and a NULL, so the expected result shows
        ' duplicates and both kinds of blank being dropped.
        For Each st As String In New String() {"Kadrowa", "", "Ksiegowa", "Kadrowa", Nothing}
            ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,stanowisko) VALUES ('X','Y'," & IIf(st Is Nothing, "NULL", "'" & st & "'") & ")")
        Next
        Dim dt As DataTable = New Kadry().GetDictionaryFromTable("pracownicy", "stanowisko")
        Assert.Equal(New String() {"Kadrowa", "Ksiegowa"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("name"))).ToArray())
    End Sub

    ' The seniority reports (frmRaport) first recompute seniority for everybody: one person with
    ' no employee id.
    <Fact>
    Public Sub RaportStazuPrzeliczaWszystkich()
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,dataprzyjecia) VALUES ('Nowak','Anna','1/5/2015')")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,dataprzyjecia) VALUES ('Lis','Jan','3/1/2021')")
        ' Whichever way the server reads the dates, the full years to 15 March 2026 are 11 for the
        ' 2015 hire and 5 for the 2021 hire, as checked below.
        Assert.True(New Kadry().StazOblicz(enTypWyboruOsoby.Indywidualny, 0, #3/15/2026#, False))
        Dim dt As DataTable = ADONET.GetQuery(Cs, "SELECT staz_fl FROM pracownicy ORDER BY id", False, "ADO.NET")
        Assert.Equal(New Integer() {11, 5}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
    End Sub

    ' Serwis → Naprawa, "Sprawdź": the server's DBCC CHECKDB on the firm's two databases, a damaged
    ' file reported as damaged.
    <Fact>
    Public Sub SprawdzBazyFirmy()
        Zmienne.FirmaDatabaseName = "Serwis" & Licznik & "_firma"
        Assert.Equal(-1, ADONET.ExecuteQuery(F.ConnectionString(""), "CREATE DATABASE [" & Zmienne.FirmaDatabaseName & "]", True))
        ' Finds the data file of the Kadry database, not the firma one, so only that database gets
        ' damaged.
        Dim Plik As String = CStr(ADONET.GetQuery(F.ConnectionString(""), "SELECT filename FROM sysdatabases WHERE name = '" & Zmienne.DatabaseName & "'").Rows(0)(0))
        Using fs As New System.IO.FileStream(Plik, System.IO.FileMode.Open)
            ' Overwrites 100 bytes at offset 12288 (4096 × 3) with zeros.
            fs.Position = 4096 * 3 : fs.Write(New Byte(99) {}, 0, 100)
        End Using
        Dim Okno As New KadryApplication.frmSerwis
        Dim t As Type = GetType(KadryApplication.frmSerwis)
        ' The form's controls and TestAndRepairDB are not public, so they are reached by
        ' reflection on instance members.
        Dim Flagi As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        CType(t.GetProperty("txtServer", Flagi).GetValue(Okno), Windows.Forms.TextBox).Text = F.ServerName
        t.GetMethod("TestAndRepairDB", Flagi).Invoke(Okno, New Object() {False})
        Dim Wynik As String = CType(t.GetProperty("txtDBCheckOut", Flagi).GetValue(Okno), Windows.Forms.TextBox).Text
        ' The newly created firma database must come out clean.
        Assert.Contains("CHECKDB found 0 allocation errors and 0 consistency errors in database '" & Zmienne.FirmaDatabaseName & "'", Wynik)
        ' Taken together, these two checks require a consistency line for the Kadry database that
        ' is not the clean zero-error text.
        Assert.DoesNotContain("0 consistency errors in database '" & Zmienne.DatabaseName & "'", Wynik)
        Assert.Contains("consistency errors in database '" & Zmienne.DatabaseName & "'", Wynik)
    End Sub

End Class
