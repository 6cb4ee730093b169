Imports Xunit
Imports KadryApplication

Public Class WydrukiTests

    ' The print catalogue (F:wydruki): frmXML on Kadryprints.xml builds its tree of sections under
    ' the top-level captions; each section's parent index comes from the file as text.
    <Fact>
    Public Sub PrintCatalogueBuildsItsTree()
        Dim f As New frmXML("Kadryprints.xml", "Wydruki")
        Try
            f.Execute("show")
            Dim top As Windows.Forms.TreeNodeCollection = CType(f.Controls.Find("TreeView1", True)(0), Windows.Forms.TreeView).Nodes
            Assert.True(top.Count >= 6)
            Assert.Equal("Ulubione", top(0).Nodes(0).Text)
            Assert.True(top(1).Nodes.Count > 10)
            ' The first section is shown in the list.
            Assert.True(CType(f.Controls.Find("ListView1", True)(0), Windows.Forms.ListView).Items.Count > 0)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Every print name the catalogue lists is a template to edit ("WD:"), is renamed by
    ' modMain.PrintStart or has a printout class in Base.GetClassForPrint, so a double-click
    ' never ends in "Brak definicji".
    <Fact>
    Public Sub EveryCataloguePrintHasAClass()
        Dim d As New Xml.XmlDocument
        d.Load("Kadryprints.xml")
        Dim m As Reflection.MethodInfo = GetType(Lanlerix.Kadry.Wydruki.Base).GetMethod("GetClassForPrint", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim b As New Lanlerix.Kadry.Wydruki.Base
        Dim renamed() As String = {"raporty.1", "wydruk", "wzory.dokumentow.rtf", "umowa.zlecenie.rachunek.all"}
        Dim missing As New List(Of String)
        For Each n As Xml.XmlElement In d.SelectNodes("//section[@name!='headers']/item")
            Dim name As String = n.GetAttribute("value")
            If Not name.StartsWith("WD:") AndAlso Array.IndexOf(renamed, name) < 0 AndAlso m.Invoke(b, {name}) Is Nothing Then missing.Add(name)
        Next
        Assert.Empty(missing)
    End Sub
End Class

' Employee prints on a firm's Kadry database made by kadry.sql, through the SQL Server stand-in.
<Collection("SqlServer")>
Public Class WydrukiDbTests
    Private ReadOnly Cs As String
    Private ReadOnly F As SqlServerFixture
    Private ReadOnly Firma As String

    Public Sub New(ByVal Fixture As SqlServerFixture)
        F = Fixture
        Firma = "Wydr" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Cs = Fixture.CreateDatabase(Firma & "_Kadry", "kadry.sql")
    End Sub

    ''' <summary>Makes the firm's firma database beside Cs and points the program at both.</summary>
    Private Sub UseFirm()
        F.CreateDatabase(Firma & "_Firma", "firma.sql")
        Lanlerix.Kadry.Logic.Zmienne.DBServerName = F.ServerName
        Lanlerix.Kadry.Logic.Zmienne.DatabaseName = Firma & "_Kadry"
        Lanlerix.Kadry.Logic.Zmienne.FirmaDatabaseName = Firma & "_Firma"
        Lanlerix.Kadry.Logic.Zmienne.Authorization = 1
        Lanlerix.Kadry.Logic.Zmienne.Login = SqlServerFixture.Login
        Lanlerix.Kadry.Logic.Zmienne.Password = SqlServerFixture.Password
    End Sub

    Private Shared Function MaxPage(ByVal r As Lanlerix.Kadry.Wydruki.Print) As Integer
        Return CInt(GetType(Lanlerix.Kadry.Wydruki.Print).GetField("MaxPage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(r))
    End Function

    ' RMUA for everyone (prac.typ 0), monthly and yearly: an employee hired during the reported
    ' year gets a page for 3/2026 beside the one hired years before; the list is not taken for
    ' December of the year before. A month with all amounts zero and no absence table adds no page.
    <Fact>
    Public Sub RmuaCoversThoseHiredInTheReportedYear()
        UseFirm()
        Lanlerix.Common.ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,kod_ubezpieczenia,dataprzyjecia) VALUES ('Kowalski','Jan','011000','2020-01-01'),('Nowak','Anna','011000','2026-03-01')")
        Lanlerix.Common.ADONET.ExecuteQuery(Cs, "INSERT INTO placeokresy (rok_id,mies_id,typ,wyplata_nr,podstawowy,zus_rok,zus_miesiac) VALUES (2026,3,0,1,1,2026,3)")
        Lanlerix.Common.ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Podstawa emerytalno-rentowa',54)")
        Lanlerix.Common.ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,1,5000),(2,1,1,4000)")
        For Each Typ As Lanlerix.Kadry.Wydruki.prRMUA.enTyp In {Lanlerix.Kadry.Wydruki.prRMUA.enTyp.rmuaMiesieczne, Lanlerix.Kadry.Wydruki.prRMUA.enTyp.rmuaRoczne}
            Dim r As New Lanlerix.Kadry.Wydruki.prRMUA
            r.Typ = Typ
            r.ParametersSet(New Hashtable From {{"prac.typ", 0}, {"dek.rok", 2026}, {"dek.mies", 3}, {"pracid", 1L}, {"groupid", -1}, {"rok", 2026}, {"miesiac", 3}})
            r.Init()
            Assert.Equal(2, MaxPage(r))
        Next
        Dim kwoty As Object = Activator.CreateInstance(GetType(Lanlerix.Kadry.Wydruki.prRMUA).GetNestedType("sRMUAkwoty", Reflection.BindingFlags.NonPublic))
        Assert.True(CBool(kwoty.GetType().GetMethod("IsEmpty").Invoke(kwoty, Nothing)))
    End Sub

    Private Class Zbiorowka
        Inherits Lanlerix.Kadry.Wydruki.prPrzelewZbiorowka
        Public ReadOnly Property Dane As DataTable
            Get
                Return ReportData
            End Get
        End Property
    End Class

    ' The bulk transfer list (przelew.zbiorowka) given its required parameters and the periods
    ' but no bank.id lists the transfers to every bank.
    <Fact>
    Public Sub BulkTransferWithoutABankListsEveryBank()
        UseFirm()
        Lanlerix.Common.ADONET.ExecuteQuery(Cs, "INSERT INTO pracownicy (nazwisko,imie1,bank_id,bank_konto) VALUES ('Kowalski','Jan',1,'11'),('Nowak','Anna',2,'22')")
        Lanlerix.Common.ADONET.ExecuteQuery(Cs, "INSERT INTO placeokresy (rok_id,mies_id,typ,wyplata_nr,podstawowy,zus_rok,zus_miesiac) VALUES (2026,12,0,1,1,2026,12)")
        Lanlerix.Common.ADONET.ExecuteQuery(Cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Przelew na rachunek (ROR)',53)")
        Lanlerix.Common.ADONET.ExecuteQuery(Cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,1,3000),(2,1,1,2000)")
        Dim r As New Zbiorowka
        r.ParametersSet(New Hashtable From {{"przelew.typ", 0}, {"rok", 2026}, {"miesiac", 12}, {"okresyid", "(1)"}})
        r.Init()
        Assert.Equal({3000D, 2000D}, r.Dane.Rows.Cast(Of DataRow).OrderBy(Function(x) CStr(x("name"))).Select(Function(x) CDec(x("kwota"))).ToArray)
    End Sub

    ' badania.pracownika.karta / szkolenia.pracownika.karta get the form's current row (currentid):
    ' the card shows that entry, not the entry whose kind has that id; 0 (the history) lists all.
    <Fact>
    Public Sub CardsShowTheSelectedEntry()
        For Each t As String() In {New String() {"badania", "pracownicybadania", "badanie_id"}, New String() {"szkolenia", "szkoleniapracownicy", "szkolenie_id"}}
            Lanlerix.Common.ADONET.ExecuteQuery(Cs, "INSERT INTO " & t(0) & " (nazwa) VALUES ('A'),('B'),('C')")
            Lanlerix.Common.ADONET.ExecuteQuery(Cs, "INSERT INTO " & t(1) & " (prac_id," & t(2) & ",datawykonania) VALUES (1,2,'3/10/2025'),(1,3,'6/20/2025')")
        Next
        Dim k As New Lanlerix.Kadry.Logic.Kadry(Cs)
        For Each dt As DataTable In {k.BadaniaPracownika(1, 1), k.SzkoleniaPracownika(1, 1)}
            Assert.Equal({"B"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray)
        Next
        Assert.Equal("C", k.BadaniaPracownika(1, 2).Rows(0)(0))
        Assert.Equal(2, k.SzkoleniaPracownika(1, 0).Rows.Count)
    End Sub
End Class
