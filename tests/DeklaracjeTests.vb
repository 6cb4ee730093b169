Imports Xunit
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic

' Declarations and exports on a firm made by the program's scripts (kadry.sql, firma.sql), through the
' SQL Server stand-in: an employee with November's pay, the files written to the firm's export folder.
<Collection("SqlServer")>
Public Class DeklaracjeTests
    Implements IDisposable

    Private ReadOnly Cs As String
    Private ReadOnly Eksport As String
    Private Shared Licznik As Integer
    Private ReadOnly Kultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Private ReadOnly Katalog As String = Environment.CurrentDirectory

    Public Sub New(ByVal F As SqlServerFixture)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        Licznik += 1
        Dim Db As String = "Dk" & Licznik
        Dim Data As String = DataDir()
        Skrypt(F, Db & "_Kadry", System.IO.Path.Combine(Data, "kadry.sql"))
        Skrypt(F, Db & "_firma", System.IO.Path.Combine(Data, "firma.sql"))
        Environment.CurrentDirectory = Data      ' the dictionaries are read from the program's folder
        Cs = F.ConnectionString(Db & "_Kadry")
        Zmienne.DBServerName = F.ServerName : Zmienne.DatabaseName = Db & "_Kadry" : Zmienne.FirmaDatabaseName = Db & "_firma"
        Zmienne.Authorization = 1 : Zmienne.Login = SqlServerFixture.Login : Zmienne.Password = SqlServerFixture.Password
        Eksport = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "dk_" & Guid.NewGuid().ToString("N")) & System.IO.Path.DirectorySeparatorChar
        System.IO.Directory.CreateDirectory(Eksport)
        ADONET.ExecuteQuery(Cs, "INSERT INTO settings (systemgodzinowy,exportdir) VALUES (0,'" & Eksport & "')")
        ADONET.ExecuteQuery(F.ConnectionString(Db & "_firma"), "INSERT INTO FIRMA (ARCHIWUM,RODZAJ,NAZWA,NAZWA_SKROCONA,NIP,REGON) VALUES (0,1,'Firma Testowa','Firma Testowa','1234563218','123456785')")
        ' A full-time employee (PESEL as the ZUS identifier, code 011000) whose ZUS and PIT columns the
        ' personal-data form left empty, and her November pay.
        ADONET.ExecuteQuery(Cs, "INSERT INTO pl_zmienne (zmn_id,grupa_id,type,wartosc,waznosc_od,waznosc_do) VALUES (25,1,1,0.018,'4/1/2026','3/31/2027')")   ' accident rate 1.8%
        ADONET.ExecuteQuery(Cs, "INSERT INTO kalendarz (nazwa,g1,g2,g3,g4,g5,g6,g7) VALUES ('Standard',8,8,8,8,8,0,0)")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,plec,dataurodz,pesel,kal_id,etat,etat1,dataprzyjecia,pracodawca_typ,prac_typ,zus_identyfikator,kod_ubezpieczenia,kasach_kod,doknumer) " &
            "VALUES ('Nowak','Anna',1,'3/15/1985','85031512344',1,1,1,'1/5/2015',0,1,'P','011000','07R','ABC123456')")
        ADONET.ExecuteQuery(Cs, "INSERT INTO placeokresy (rok_id,mies_id,typ,nazwa,wyplata_nr,podstawowy,zamkniety,wyp_dzien,wyp_rok,wyp_miesiac,zus_rok,zus_miesiac,us_rok,us_miesiac) VALUES (2026,11,0,'Płace',1,1,0,30,2026,11,2026,11,2026,11)")
        For Each s As String() In New String()() {New String() {"Brutto", "45", "6000"}, New String() {"Podstawa emerytalno-rentowa", "54", "6000"}, New String() {"Podstawa chorobowo-wypadkowa", "55", "6000"},
                                                 New String() {"Składka emerytalna (ubezpieczony)", "58", "585.6"}, New String() {"Składka emerytalna (płatnik)", "65", "585.6"}, New String() {"Podstawa zdrowotna", "56", "5177.4"},
                                                 New String() {"Składka zdrowotna", "62", "465.97"}}
            ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('" & s(0) & "'," & s(1) & ")")
            ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) SELECT 1,1,MAX(id)," & s(2) & " FROM placeskladniki")
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = Kultura
        Environment.CurrentDirectory = Katalog
        Try
            System.IO.Directory.Delete(Eksport, True)
        Catch
        End Try
    End Sub

    Private Shared Sub Skrypt(ByVal F As SqlServerFixture, ByVal Db As String, ByVal Plik As String)
        ADONET.ExecuteQuery(F.ConnectionString(""), "CREATE DATABASE [" & Db & "]", True)
        For Each batch As String In System.IO.File.ReadAllText(Plik).Replace(vbCrLf, vbLf).Split(New String() {vbLf & "GO" & vbLf}, StringSplitOptions.None)
            If batch.Trim() <> "" Then ADONET.ExecuteQuery(F.ConnectionString(Db), batch.Trim(), True)
        Next
    End Sub

    Private Shared Function DataDir() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        While d IsNot Nothing
            Dim f As String = System.IO.Path.Combine(d, "003_KadryApplication", "src", "Data")
            If System.IO.Directory.Exists(f) Then Return f
            d = System.IO.Path.GetDirectoryName(d.TrimEnd(System.IO.Path.DirectorySeparatorChar))
        End While
        Throw New System.IO.DirectoryNotFoundException("003_KadryApplication/src/Data")
    End Function

    Private Function Dokument(ByVal Plik As String) As System.Xml.XmlDocument
        Assert.True(System.IO.File.Exists(Eksport & Plik), Plik)
        Dim d As New System.Xml.XmlDocument
        d.Load(Eksport & Plik)
        Return d
    End Function

    ' ZUS KEDU job: DRA with the firm's totals and RCA with the employee's block, although her
    ' "annual base exceeded" column was never set.
    <Fact>
    Public Sub ZusDraAndRcaCarryTheMonthsContributions()
        Dim z As New ZUS
        Assert.True(z.GenerateDeclariationForPrac("DRA", "01", 1, #11/1/2026#, ""))
        Assert.True(z.GenerateDeclariationForPrac("RCA", "01", 1, #11/1/2026#, ""))
        Dim dra As System.Xml.XmlDocument = Dokument("2026_11_DRA.xml")
        Assert.Contains("1234563218", dra.DocumentElement.InnerXml)
        Dim rca As System.Xml.XmlDocument = Dokument("2026_11_RCA.xml")
        Assert.Contains("<p4>85031512344</p4>", rca.DocumentElement.InnerXml)
        Assert.Contains("<p4>6000.00</p4>", rca.DocumentElement.InnerXml)
    End Sub

    ' ZUS RCA job: pension and disability contributions financed from the state budget go in p15 and
    ' p16 only, not also in the payer's p11 and p12, and p28 counts them once.
    <Fact>
    Public Sub RcaWritesBudgetContributionsOnlyInP15AndP16()
        For Each s As String() In New String()() {New String() {"Składka emerytalna (budżet)", "73", "100"}, New String() {"Składka rentowa (budżet)", "74", "40"}}
            ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('" & s(0) & "'," & s(1) & ")")
            ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) SELECT 1,1,MAX(id)," & s(2) & " FROM placeskladniki")
        Next
        Assert.True(New ZUS().GenerateDeclariationForPrac("RCA", "01", 1, #11/1/2026#, ""))
        Dim b As System.Xml.XmlNode = Dokument("2026_11_RCA.xml").GetElementsByTagName("B")(0)
        Assert.Equal("585.60", b.Item("p11", b.NamespaceURI).InnerText)
        Assert.Equal("0.00", b.Item("p12", b.NamespaceURI).InnerText)
        Assert.Equal("100.00", b.Item("p15", b.NamespaceURI).InnerText)
        Assert.Equal("40.00", b.Item("p16", b.NamespaceURI).InnerText)
        Assert.Equal("1311.20", b.Item("p28", b.NamespaceURI).InnerText)
    End Sub

    ' PIT declarations job: a PIT-4 saved again for the same month replaces the one saved before,
    ' and reading it gives the new fields.
    <Fact>
    Public Sub PitDeclarationSavedAgainReplacesTheFirst()
        Dim f As New Firma(False)
        f.DeklaracjaPITSave("PIT4", 16, New Hashtable From {{"P1", "100"}}, 2026, 11)
        f.DeklaracjaPITSave("PIT4", 16, New Hashtable From {{"P1", "200"}}, 2026, 11)
        Assert.Equal("200", f.DeklaracjaPITGet("PIT4", 2026, 11).PolaFieldValue(1))
        Assert.Equal(1, ADONET.GetQuery(f.ConnectionString, "SELECT id FROM deklaracje").Rows.Count)
    End Sub

    ' PIT declarations job, bulk e-declaration file: a PIT-11 (22) whose costs were left empty is written
    ' with cost code 1, and its address fields 25 to 27 as typed, like the fields before them.
    <Fact>
    Public Sub BulkPit11KeepsAddressFieldsAndFillsEmptyCosts()
        Dim p As New Hashtable From {{"nip", "1234563218"}, {"wyroznik.zestawu", "01"}, {"uskod", "1471"}, {"P8", ""}, {"P9", "x"},
                                     {"P10", ""}, {"P11", "85031512344"}, {"P12", ""}, {"P25", "Długa"}, {"P26", "12"}, {"P27", "3"}, {"P28", ""}, {"P29", "1000"}}
        Dim plik As String = New eDeklaracjeHurtowe(Eksport).CreateFile(False, "pit11", "22", 2026, 0, p)
        Dim linie As String() = System.IO.File.ReadAllLines(plik, System.Text.Encoding.GetEncoding("windows-1250"))
        Assert.Contains("P026=12", linie)
        Assert.Contains("P027=3", linie)
        Assert.Contains("P028=1", linie)
    End Sub

    ' PIT declarations job, e-declaration: two PIT-11 (22) in a row each carry the form's own namespace,
    ' and costs left empty are written as code 1.
    <Fact>
    Public Sub EPit11TwiceKeepsItsNamespaceAndFillsEmptyCosts()
        Dim p As New Hashtable From {{"nip", "1234563218"}, {"celzlozenia", "1"}, {"uskod", "1471"}, {"osobafizyczna", 0}, {"pelnanazwa", "Firma Testowa"},
                                     {"regon", "123456785"}, {"pracownik.identyfikatorpit", 0}, {"podatnik.pesel", "85031512344"}, {"podatnik.imiepierwsze", "Anna"},
                                     {"podatnik.nazwisko", "Nowak"}, {"podatnik.dataurodzenia", #3/15/1985#}, {"KrajKOD", "PL"}, {"P28", ""}, {"P29", "1000"}}
        Dim e As New eDeklaracjePIT(Eksport)
        e.CreateXML("pit11", "22", 2026, 0, Now, p)
        e.CreateXML("pit11", "22", 2026, 0, Now, p)
        Dim d As System.Xml.XmlDocument = Dokument("Dpit11_V22_R2026_N1234563218_P85031512344.xml")
        Assert.Equal("http://crd.gov.pl/wzor/2015/02/23/2094/", d.DocumentElement.NamespaceURI)
        Assert.Equal("1", d.GetElementsByTagName("P_28")(0).InnerText)
    End Sub

    ' ZUS KEDU job, ZSWA: an employee with four periods of work in special conditions gets one block III
    ' holding all four, and no empty block after it.
    <Fact>
    Public Sub ZswaWithFourPeriodsHasOneBlock()
        For m As Integer = 1 To 4
            ADONET.ExecuteQuery(Cs, "INSERT INTO zusszczegolnewarunki (prac_id,kod,data_od,data_do,etat,etat1,status) VALUES (1,'01','" & m & "/1/2026','" & m & "/20/2026',1,1,0)")
        Next
        Assert.True(New ZUS().GenerateDeclariationForPrac("ZSWA", "01", 1, #11/1/2026#, ""))
        Dim d As System.Xml.XmlDocument = Dokument("2026_11_ZSWA.xml")
        Assert.Equal(1, d.GetElementsByTagName("III").Count)
        Assert.Contains("2026-04-01", d.GetElementsByTagName("III")(0).InnerXml)
    End Sub

    ' ZUS KEDU job, ZUA of an employee with her ZUS data filled in and no special working time: block X
    ' has no empty working-time element.
    <Fact>
    Public Sub ZuaWithoutSpecialWorkingTimeHasNoEmptyPeriod()
        ADONET.ExecuteQuery(Cs, "UPDATE pracownicy SET zglos_spol=1,zglos_zdrow=1,ubezpspol_dataobow='1/5/2015',ubezpspol_emer=1,ubezpspol_rent=1,ubezpspol_chor=1,ubezpspol_wypad=1," &
            "ubezpspoldobr_emer=0,ubezpspoldobr_rent=0,ubezpspoldobr_chor=0,ubezpzdrow_dataobow='1/5/2015'")
        Assert.True(New ZUS().GenerateDeclariationForPrac("ZUA", "01", 1, #11/1/2026#, ""))
        Dim x As System.Xml.XmlNode = Dokument("2026_11_ZUA.xml").GetElementsByTagName("X")(0)
        Assert.NotNull(x.Item("p1", x.NamespaceURI))
        Assert.Null(x.Item("p3", x.NamespaceURI))
    End Sub

    ' ZUS KEDU job, ZCZA: a child registered at the employee's own address is written in a DOCRBA
    ' block before the flags and the family row are reset. The employee's document kind is the
    ' personal-data form's default (ID card).
    <Fact>
    Public Sub ZczaWritesTheFamilyMemberItResets()
        ADONET.ExecuteQuery(Cs, "UPDATE pracownicy SET dokrodz=1")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicyrodzina (prac_id,nazwisko,imie1,pesel,nip,dataurodz,dokrodz,doknumer,pokrewienstwo,uprawniona_ubezp,upr_rodzaj,upr_datauzysk,wspolgosp,wylutrzymanie,niepelnosprawnosc_kod,innyadres) " &
            "VALUES (1,'Nowak','Jan','15221512345','','2/15/2015',1,'','11',1,1,'11/1/2026',1,0,'0',0)")
        Assert.True(New ZUS().GenerateDeclariationForPrac("ZCZA", "01", 1, #11/1/2026#, ""))
        Dim kdu As String = System.IO.File.ReadAllText(Eksport & "2026_11_ZCZA.kdu", System.Text.Encoding.GetEncoding("ISO8859-2"))
        Assert.Contains("<DOCRBA>", kdu)
        Assert.Contains("15221512345", kdu)
        Assert.Equal(0, CInt(ADONET.GetQuery(Cs, "SELECT upr_rodzaj FROM pracownicyrodzina").Rows(0)(0)))
    End Sub

    ' ZUS KEDU job, ZCNA for one employee: that employee's registered family member is reset once
    ' exported; another employee's, not exported, stays pending.
    <Fact>
    Public Sub ZcnaResetsOnlyTheExportedEmployeesFamily()
        ADONET.ExecuteQuery(Cs, "UPDATE pracownicy SET dokrodz=1")
        ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicyrodzina (prac_id,nazwisko,imie1,pesel,nip,dataurodz,dokrodz,doknumer,pokrewienstwo,uprawniona_ubezp,upr_rodzaj,upr_datauzysk,wspolgosp,wylutrzymanie,niepelnosprawnosc_kod,innyadres) " &
            "VALUES (1,'Nowak','Jan','15221512345','','2/15/2015',1,'','11',1,1,'11/1/2026',1,0,'0',1),(2,'Nowak','Ewa','15221512346','','2/15/2015',1,'','11',1,1,'11/1/2026',1,0,'0',1)")
        Call New ZUS().GenerateDeclariationForPrac("ZCNA", "01", 1, #11/1/2026#, "")
        Assert.Equal({0, 1}, ADONET.GetQuery(Cs, "SELECT upr_rodzaj FROM pracownicyrodzina ORDER BY prac_id").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray)
    End Sub

    ' With the export folder left empty in the settings, the exports write into "export" in the
    ' program's folder (the working directory), made as a real folder.
    <Fact>
    Public Sub DefaultExportFolderIsBesideTheProgram()
        Dim Dir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ex_" & Guid.NewGuid().ToString("N"))
        System.IO.Directory.CreateDirectory(Dir)
        Environment.CurrentDirectory = Dir
        ADONET.ExecuteQuery(Cs, "UPDATE settings SET exportdir=''")
        System.IO.File.WriteAllText(New Common().GetExportPath() & "2026_11_DRA.xml", "")
        Assert.True(System.IO.File.Exists(System.IO.Path.Combine(Dir, "export", "2026_11_DRA.xml")))
        System.IO.Directory.Delete(Dir, True)
    End Sub

    ' An RSA without any absence holds nothing and its file is removed.
    <Fact>
    Public Sub EmptyRsaIsDeleted()
        Dim msg As String = ""
        Assert.False(New ZUS().GenerateDeclariationForPrac("RSA", "01", 1, #11/1/2026#, msg))
        Assert.False(System.IO.File.Exists(Eksport & "2026_11_RSA.xml"))
    End Sub

    ' SODiR job: INF-D-P per employee and the WND summary, for a firm whose status of sheltered
    ' employer was never set.
    <Fact>
    Public Sub SodirWritesInfdpAndWnd()
        Call New SODiR().CreateSODIR("INFDP", False, 1, 2026, 11)
        Dim inf As System.Xml.XmlDocument = Dokument("infdp8_11-2026_85031512344.xml")
        Assert.Equal("Nowak", inf.SelectSingleNode("//daneEwidencyjne/@nazwisko").Value)
        Dokument("wnd6_11-2026.xml")
    End Sub

    ' SODiR job, INF-U-P: an employee whose town-or-village field was never set is written as living
    ' in a town ("M"), for a firm whose sheltered-employer status was never set, and the WNU follows.
    <Fact>
    Public Sub SodirInfupTakesAnUnsetTownOrVillageAsTown()
        Call New SODiR().CreateSODIR("INFUP", False, 1, 2026, 11)
        Dim inf As System.Xml.XmlDocument = Dokument("infup_11-2026_85031512344.xml")
        Assert.Equal("M", inf.SelectSingleNode("//adres/@msceZamieszk").Value)
        Dokument("wnu_11-2026.xml")
    End Sub

    ' GUS Z-12 job: one line per employee employed in October, with October's and the year's pay.
    <Fact>
    Public Sub GusZ12LinesCarryOctoberPay()
        ADONET.ExecuteQuery(Cs, "UPDATE placeokresy SET mies_id=10,wyp_miesiac=10,zus_miesiac=10,us_miesiac=10")
        Dim l As List(Of String) = New GUS_Z12().WierszeZ12(-1, 2026, False)
        Assert.Equal(2, l.Count)
        Assert.StartsWith("Nowak Anna;K;1985;", l(1))
        Assert.EndsWith(";6000,00;6000,00", l(1))
    End Sub
    ' Income certificates 6 and 8 (the pensioner's income, zaswiadczenie.o.zarobkach.6/.8) add the bills
    ' of the mandate kinds they read, and those of Zlecenie and Dzielo with contributions: a mandate bill
    ' as this version stores it (UmowaZlecenie) is among them once, not three times.
    <Fact>
    Public Sub PensionerIncomeCertificateCountsAMandateBillOnce()
        ADONET.ExecuteQuery(Cs, "INSERT INTO umowyzlecenia (prac_id,rodzaj,numer) VALUES (1,1,'1/2026')")
        ADONET.ExecuteQuery(Cs, "INSERT INTO umowyzleceniarachunki (prac_id,umowa_id,okres_id,rodzaj,kwota_brutto,kwota_zussklubezp,podatek_zryczaltowany_typ) VALUES (1,1,1,1,2000,274.2,0)")
        Dim p As New Place, Kwota As Decimal
        For Each t As Place.enUmowaZleceiaTyp In {Place.enUmowaZleceiaTyp.EmeryciRencisci, Place.enUmowaZleceiaTyp.ZlecenieStudenckie, Place.enUmowaZleceiaTyp.ZlecenieZwykle}
            Kwota += p.UZObliczoneGet(1, 2026, 11, 11, t, Place.enSkladnikiWedlugTypu.Wyplata, "").Brutto
        Next
        For Each t As Place.enUmowaZleceiaTyp In {Place.enUmowaZleceiaTyp.Zlecenie, Place.enUmowaZleceiaTyp.Dzielo}
            Kwota += p.UZObliczoneGet(1, 2026, 11, 11, t, Place.enSkladnikiWedlugTypu.Wyplata, " and KWOTA_zussklubezp>0").Brutto
        Next
        Assert.Equal(2000D, Kwota)
    End Sub

    ' place.umowyzleceniarachunki, "Nowe dane": a new bill with "Podatek zryczałt." left as offered is
    ' saved as 0 ("Nie"), the bills the PIT-11 takes (podatek_zryczaltowany_typ=0); a NULL gave a zero PIT-11.
    ' Its form of payment is saved as 0 ("Gotówka"), which the bill's printout reads as a number.
    <Fact>
    Public Sub NewBillIsSavedAsNotFlatRate()
        Using f As New KadryApplication.frmPlaceUmowyZleceniaRachunki
            Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            f.GetType().GetMethod("frm_Load", flags).Invoke(f, {f, EventArgs.Empty})
            Dim m As Lanlerix.Controls.dsTextBoxManager = f.GetType().GetProperty("Manager", flags).GetValue(f)
            m.CommandClick(Lanlerix.Controls.Stale.CommandType.Add, "", False)
            Dim c As Lanlerix.Controls.dsComboBox = f.Controls.Find("dspodatek_zryczaltowany_typ", True)(0)
            Assert.Equal("0", c.DbStringValue)
            Assert.Equal("0", CType(f.Controls.Find("dsformaplatnosci", True)(0), Lanlerix.Controls.dsComboBox).DbStringValue)
        End Using
    End Sub
End Class
