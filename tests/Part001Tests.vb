Imports System.Drawing.Printing
Imports Lanlerix.Kadry.Wydruki
Imports Xunit

Public Class Part001Tests

    ''' <summary>
    ''' Draws a printout's document page by page without a window and returns the page count:
    ''' through a PreviewPrintController where a printer is installed; else (Mono refuses to
    ''' print without one) by raising the document's print events over page bitmaps, as that
    ''' controller does.
    ''' </summary>
    Friend Shared Function Pages(ByVal Doc As PrintDocument) As Integer
        If New PrinterSettings().IsValid Then
            Dim c As New PreviewPrintController
            Doc.PrintController = c
            Doc.Print()
            Return c.GetPreviewPageInfo().Length
        End If
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim t As Type = GetType(PrintDocument)
        t.GetMethod("OnBeginPrint", flags).Invoke(Doc, {New PrintEventArgs})
        Dim n As Integer = 0
        Dim more As Boolean = True
        While more AndAlso n < 500
            Using bmp As New Bitmap(827, 1169), g As Graphics = Graphics.FromImage(bmp)
                Dim e As New PrintPageEventArgs(g, New Rectangle(40, 40, 747, 1089), New Rectangle(0, 0, 827, 1169), Nothing)
                t.GetMethod("OnPrintPage", flags).Invoke(Doc, {e})
                more = e.HasMorePages
                n += 1
            End Using
        End While
        t.GetMethod("OnEndPrint", flags).Invoke(Doc, {New PrintEventArgs})
        Return n
    End Function

    ' The "test" printout, run the way Base.CallPrint runs a print (parameters, Init), drawn into preview pages.
    Private Class TestPrintDoc
        Inherits testprint
        Public ReadOnly Property Doc As PrintDocument
            Get
                Return priv_Print
            End Get
        End Property
        Public ReadOnly Property Pages As Integer
            Get
                Return MaxPage
            End Get
        End Property
    End Class

    <Fact>
    Public Sub TestPrintoutDrawsItsPages()
        Dim p As New TestPrintDoc
        p.ParametersSet(New Hashtable From {{"pracownicy.criteria", 0}})
        p.Init()
        Dim n As Integer = Pages(p.Doc)
        ' 101 rows of 42 in 16 groups do not fit on one A4 page; every page counted is drawn.
        Assert.True(n > 1)
        Assert.Equal(p.Pages, n)
    End Sub

    ' The "test" printout asked for by name through Base.Drukuj (class lookup, parameter check,
    ' CallPrint, preview). The preview window is read and closed by a timer; it can only draw
    ' where a printer is installed (Mono refuses any PrintDocument without one).
    <Fact>
    Public Sub TestPrintoutThroughDrukuj()
        If Not New PrinterSettings().IsValid Then Return
        Dim n As Integer = -1
        Dim t As New Windows.Forms.Timer With {.Interval = 500}
        AddHandler t.Tick, Sub()
                               For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                   Dim d As Windows.Forms.PrintPreviewDialog = TryCast(f, Windows.Forms.PrintPreviewDialog)
                                   If d IsNot Nothing Then
                                       t.Stop()
                                       n = Pages(d.Document)
                                       d.Close()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Dim b As New Base
        b.Drukuj("test", New Hashtable From {{"pracownicy.criteria", 0}}, Print.enPrintType.Preview)
        t.Stop()
        Assert.Equal(7, n)
    End Sub

    ' A group print (CallPrint once per employee) previews one printout again: the second
    ' preview window holds its pages too, so it can move to page 3 of the 7.
    <Fact>
    Public Sub SecondPreviewOfAPrintoutHoldsItsPages()
        If Not New PrinterSettings().IsValid Then Return
        Dim p As New TestPrintDoc
        p.ParametersSet(New Hashtable From {{"pracownicy.criteria", 0}})
        p.Init()
        Dim shown As New List(Of Integer)
        Dim t As New Windows.Forms.Timer With {.Interval = 500}
        AddHandler t.Tick, Sub()
                               For Each d In Windows.Forms.Application.OpenForms.OfType(Of Windows.Forms.PrintPreviewDialog)().Where(Function(f) f.Visible).ToList()
                                   d.PrintPreviewControl.Refresh()
                                   d.PrintPreviewControl.StartPage = 3
                                   shown.Add(d.PrintPreviewControl.StartPage)
                                   d.Close()
                               Next
                           End Sub
        t.Start()
        p.Preview()
        p.Preview()
        t.Stop()
        Assert.Equal(New Integer() {3, 3}, shown.ToArray())
    End Sub

    ' A printout of fixed-height details that records where each one was drawn.
    Private Class Rows
        Inherits Print
        Public Placed As New List(Of Tuple(Of Integer, Single))
        Private _Count As Integer
        Public Sub New(ByVal Count As Integer, ByVal Height As Integer)
            _Count = Count
            CalculatePagesMode = enCalculatePagesMode.Calculate
            Margins = New Margins(50, 50, 50, 50)
            Me(enSections.Header) = 20
            Me(enSections.Detail) = Height
            Me(enSections.Footer) = 20
        End Sub
        Public ReadOnly Property Doc As PrintDocument
            Get
                Return priv_Print
            End Get
        End Property
        Public ReadOnly Property Bottom As Integer
            Get
                Return Margins.Top + PageHeight - Me(enSections.Footer)
            End Get
        End Property
        Protected Overrides Sub CalculatePages(ByVal DetailsCount As Integer)
            MyBase.CalculatePages(_Count)
        End Sub
        Protected Overrides Sub PrintDetail(ByVal g As Graphics)
            Placed.Add(Tuple.Create(CurrentPage, g.Transform.OffsetY))
        End Sub
    End Class

    <Fact>
    Public Sub DetailThatDoesNotFitGoesToTheNextPage()
        Dim r As New Rows(3, 400)
        Assert.Equal(2, Pages(r.Doc))
        ' Two details of 400 fit under the header; the third would cross the footer.
        Assert.Equal(New Integer() {1, 1, 2}, r.Placed.Select(Function(t) t.Item1).ToArray())
        For Each t In r.Placed
            Assert.True(t.Item2 + 400 <= r.Bottom)
        Next
        ' On the next page it starts right under the header again.
        Assert.Equal(r.Placed(0).Item2, r.Placed(2).Item2)
    End Sub

    <Fact>
    Public Sub LandscapePrintoutPreviewsOnALandscapePage()
        If Not New PrinterSettings().IsValid Then Return
        Dim r As New Rows(40, 20)
        r.OrientationPortrait = False
        Dim c As New PreviewPrintController
        r.Doc.PrintController = c
        r.Doc.Print()
        Dim img As Image = c.GetPreviewPageInfo()(0).Image
        Assert.True(img.Width > img.Height)
        Assert.Equal(1169 - 100, r.PageWidth)
    End Sub

    <Fact>
    Public Sub DetailTallerThanAPageTakesAPageOfItsOwn()
        Dim r As New Rows(3, 5000)
        Assert.Equal(3, Pages(r.Doc))
        Assert.Equal(New Integer() {1, 2, 3}, r.Placed.Select(Function(t) t.Item1).ToArray())
    End Sub

    ' A fixed-page printout (as the list of pay components) that draws two details a page and
    ' steps CurrentDetail itself.
    Private Class TwoAPage
        Inherits Rows
        Public Drawn As New List(Of Integer)
        Public Sub New()
            MyBase.New(0, 20)
            CalculatePagesMode = enCalculatePagesMode.Fixed
            MaxPage = 2
        End Sub
        Protected Overrides Sub PrintDetail(ByVal g As Graphics)
            Drawn.AddRange({CurrentDetail, CurrentDetail + 1})
            CurrentDetail += 2
        End Sub
    End Class

    <Fact>
    Public Sub FixedPageKeepsTheDetailItsPrintoutSteppedTo()
        Dim r As New TwoAPage
        Assert.Equal(2, Pages(r.Doc))
        Assert.Equal(New Integer() {0, 1, 2, 3}, r.Drawn.ToArray())
    End Sub

    ' Printouts pass parameter values (Object) to the engine's overloaded drawing helpers; such a
    ' call is bound at run time and must find them.
    Private Class ObjectText
        Inherits Rows
        Public Sub New()
            MyBase.New(1, 20)
            Me(enSections.Title) = 60
        End Sub
        Protected Overrides Sub PrintTitle(ByVal g As Graphics)
            Dim y As Integer = 0
            Title(g, "Symulacja na dzień: " & Parameters("data", ""), y)
            DrawString(g, Parameters("firma", ""), 0, y)
        End Sub
    End Class

    <Fact>
    Public Sub ParameterValuesReachTheDrawingHelpers()
        Dim r As New ObjectText
        r.ParametersSet(New Hashtable From {{"data", #5/31/2024#}, {"firma", "Firma"}})
        Assert.Equal(1, Pages(r.Doc))
    End Sub

    ' Column formats as the reports apply them to the text of a value.
    Private Class Fmt
        Inherits Print
        Public Function F(ByVal v As Object, ByVal how As enFmt) As String
            Return fmtString(v, how)
        End Function
    End Class

    <Fact>
    Public Sub ColumnFormats()
        Dim old As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Try
            Dim f As New Fmt
            Assert.Equal("1,234.50", f.F("1234.5", Print.enFmt.enDecimal))
            Assert.Equal("1234.50", f.F("1234.5", Print.enFmt.enDecimalNoSpaces))
            Assert.Equal("1,234.568", f.F("1234.5678", Print.enFmt.enDecimal3))
            Assert.Equal("1235", f.F("1234.5", Print.enFmt.enNumber))
            Assert.Equal("2024-03-05", f.F(New Date(2024, 3, 5), Print.enFmt.enDate))
            ' Text that is no number (and a database NULL) is printed as it is.
            Assert.Equal("brak", f.F("brak", Print.enFmt.enDecimal))
            Assert.Equal("", f.F(DBNull.Value, Print.enFmt.enDecimal))
            Assert.Equal("0012", f.F("0012", Print.enFmt.enString))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = old
        End Try
    End Sub

    ' A user-defined report file: which databases it is listed for, and its columns.
    <Fact>
    Public Sub DefinedReportReadsItsFile()
        Dim f As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(f, "<report program='Kadry' name='Lista' description='Opis' orientation='landscape'>" &
            "<database>Firma1</database><title>Tytuł</title><sql>SELECT 1</sql>" &
            "<column title='Nazwisko' width='120'/><column title='Kwota' fmt='kwota' width='80' sum='true'/></report>")
        Try
            Dim d As New Lanlerix.Kadry.Logic.DefReportsKadry(f)
            Assert.True(d.DatabaseAllowed("FIRMA1"))
            Assert.False(d.DatabaseAllowed("Firma2"))
            Assert.False(d.OrientationPortrait)
            Assert.Equal(New String() {"Tytuł"}, d.Titles)
            Dim c As Lanlerix.Defreports.defrepColumnFormat = d.ColsFormat(2)
            Assert.Equal("kwota", c.fmt)
            Assert.True(c.sum)
            Assert.Equal("string", CType(d.ColsFormat(1), Lanlerix.Defreports.defrepColumnFormat).fmt)
        Finally
            IO.File.Delete(f)
        End Try
    End Sub

    ' A civil contract's subject (*temat*) wraps at 78 characters: a longer run with no space is cut
    ' at 78 and keeps every character.
    <Fact>
    Public Sub ContractSubjectWrapsALongWord()
        Dim m As Reflection.MethodInfo = GetType(prUmowaZlecenieNew).GetMethod("StringDivide", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim word As New String("x"c, 100)
        Assert.Equal(word.Substring(0, 78) & vbCrLf & word.Substring(78) & vbCrLf, m.Invoke(New prUmowaZlecenieNew, {word, 78}))
    End Sub
End Class

' A printout that reads the database: a user-defined report (prDefReport) on a firm's Kadry
' database made by the program's script, through the SQL Server stand-in.
<Collection("SqlServer")>
Public Class Part001DbTests
    Private ReadOnly F As SqlServerFixture

    Public Sub New(ByVal Fixture As SqlServerFixture)
        F = Fixture
    End Sub

    Private Sub CreateDb(ByVal Db As String, ByVal Script As String)
        F.CreateDatabase(Db, Script)
    End Sub

    ''' <summary>Makes a firm's Kadry and firma databases and points the program at them; returns the Kadry connection.</summary>
    Private Function UseFirm(ByVal Name As String) As String
        CreateDb(Name & "_Kadry", "kadry.sql")
        CreateDb(Name & "_Firma", "firma.sql")
        Lanlerix.Kadry.Logic.Zmienne.DBServerName = F.ServerName
        Lanlerix.Kadry.Logic.Zmienne.DatabaseName = Name & "_Kadry"
        Lanlerix.Kadry.Logic.Zmienne.FirmaDatabaseName = Name & "_Firma"
        Lanlerix.Kadry.Logic.Zmienne.Authorization = 1
        Lanlerix.Kadry.Logic.Zmienne.Login = SqlServerFixture.Login
        Lanlerix.Kadry.Logic.Zmienne.Password = SqlServerFixture.Password
        Return F.ConnectionString(Name & "_Kadry")
    End Function

    Private Class Report
        Inherits prDefReport
        Public ReadOnly Property Doc As PrintDocument
            Get
                Return priv_Print
            End Get
        End Property
        Public ReadOnly Property Pages As Integer
            Get
                Return MaxPage
            End Get
        End Property
        Public ReadOnly Property Total(ByVal Col As Integer) As Decimal
            Get
                Return Sum(Col)
            End Get
        End Property
    End Class

    <Fact>
    Public Sub DefinedReportReadsTheDatabaseIntoPages()
        Dim cs As String = UseFirm("P001")
        For i As Integer = 1 To 65
            ' 60 full-time persons and 5 half-time ones, which the report's parameter leaves out.
            Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicy (nazwisko,imie1,etat) VALUES ('Osoba" & i & "','A'," & IIf(i <= 60, "1", "0.5") & ")")
        Next
        Dim xml As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(xml, "<report program='Kadry' name='Etaty'><title>Etaty</title>" &
            "<sql>SELECT nazwisko, etat FROM pracownicy WHERE etat &gt;= @minetat ORDER BY id</sql>" &
            "<column title='Nazwisko' width='300'/><column title='Etat' fmt='kwota' width='100' sum='true'/></report>")
        Try
            Dim r As New Report
            r.ParametersSet(New Hashtable From {{"xmlfile", xml}, {"minetat", 1}, {"data", "2024-05-31"}})
            r.Init()
            Dim n As Integer = Part001Tests.Pages(r.Doc)
            ' 60 rows of 22 do not fit on one page; the summary adds up the rows printed.
            Assert.True(n > 1)
            Assert.Equal(r.Pages, n)
            Assert.Equal(60D, r.Total(1))
        Finally
            IO.File.Delete(xml)
        End Try
    End Sub

    ' IMUA from the employee's Dane ZUS panel (pracownicy.zus.print) gets no wizard parameters,
    ' only what WydrukiHashTable takes from the main window: the selected employee and month.
    <Fact>
    Public Sub ImuaFromThePanelTakesTheMainWindowsMonth()
        Dim cs As String = UseFirm("P001I")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicy (nazwisko,imie1,kod_ubezpieczenia) VALUES ('Kowalski','Jan','011000')")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO placeokresy (rok_id,mies_id,typ,wyplata_nr,podstawowy,zus_rok,zus_miesiac) VALUES (2026,12,0,1,1,2026,12)")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Podstawa chorobowo-wypadkowa',55)")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,1,1500)")
        Dim r As New prIMUA
        r.ParametersSet(New Hashtable From {{"pracid", 1L}, {"groupid", -1}, {"rok", 2026}, {"miesiac", 12}})
        r.Init()
        ' One entry of 12/2026 on one page.
        Assert.Equal(1, GetType(Print).GetField("MaxPage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(r))
        ' Drawn on a preview page, nothing lies in the paper's left 16 hundredths of an inch: the
        ' payer's signature (x = 0) goes to three quarters of the width, not half off the left edge.
        AssertFirstPageBlank(r, 0, 15, 0, 1168)
    End Sub

    ' Two IMUA entries (two employees in 12/2026, printed for everyone; one hired in March of
    ' that year) share one page, and no blank second page follows. An entry with all amounts
    ' zero and no absence table is empty.
    <Fact>
    Public Sub ImuaTwoEntriesShareOnePage()
        Dim cs As String = UseFirm("P001J")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicy (nazwisko,imie1,kod_ubezpieczenia,dataprzyjecia) VALUES ('Kowalski','Jan','011000',NULL),('Nowak','Anna','011000','2026-03-01')")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO placeokresy (rok_id,mies_id,typ,wyplata_nr,podstawowy,zus_rok,zus_miesiac) VALUES (2026,12,0,1,1,2026,12)")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Podstawa chorobowo-wypadkowa',55)")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,1,1500),(2,1,1,1600)")
        Dim r As New prIMUA
        r.ParametersSet(New Hashtable From {{"prac.typ", 0}, {"pracid", 1L}, {"groupid", -1}, {"rok", 2026}, {"miesiac", 12}})
        r.Init()
        Assert.Equal(2, CType(GetType(prIMUA).GetField("PracRmuaCol", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(r), Collection).Count)
        Assert.Equal(1, Part001Tests.Pages(Dokument(r)))
        Dim kwoty As Object = Activator.CreateInstance(GetType(prIMUA).GetNestedType("sRMUAkwoty", Reflection.BindingFlags.NonPublic))
        Assert.True(CBool(kwoty.GetType().GetMethod("IsEmpty").Invoke(kwoty, Nothing)))
    End Sub

    ' RMUA for everyone (prac.typ 0), monthly and yearly: an employee hired during the reported
    ' year gets a page for 3/2026 beside the one hired years before; the list is not taken for
    ' December of the year before. A month with all amounts zero and no absence table adds no page.
    <Fact>
    Public Sub RmuaCoversThoseHiredInTheReportedYear()
        Dim cs As String = UseFirm("P001R")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicy (nazwisko,imie1,kod_ubezpieczenia,dataprzyjecia) VALUES ('Kowalski','Jan','011000','2020-01-01'),('Nowak','Anna','011000','2026-03-01')")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO placeokresy (rok_id,mies_id,typ,wyplata_nr,podstawowy,zus_rok,zus_miesiac) VALUES (2026,3,0,1,1,2026,3)")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Podstawa emerytalno-rentowa',54)")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,1,5000),(2,1,1,4000)")
        For Each Typ As prRMUA.enTyp In {prRMUA.enTyp.rmuaMiesieczne, prRMUA.enTyp.rmuaRoczne}
            Dim r As New prRMUA
            r.Typ = Typ
            r.ParametersSet(New Hashtable From {{"prac.typ", 0}, {"dek.rok", 2026}, {"dek.mies", 3}, {"pracid", 1L}, {"groupid", -1}, {"rok", 2026}, {"miesiac", 3}})
            r.Init()
            Assert.Equal(2, GetType(Print).GetField("MaxPage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(r))
        Next
        Dim kwoty As Object = Activator.CreateInstance(GetType(prRMUA).GetNestedType("sRMUAkwoty", Reflection.BindingFlags.NonPublic))
        Assert.True(CBool(kwoty.GetType().GetMethod("IsEmpty").Invoke(kwoty, Nothing)))
    End Sub

    Private Class Zbiorowka
        Inherits prPrzelewZbiorowka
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
        Dim cs As String = UseFirm("P001Z")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicy (nazwisko,imie1,bank_id,bank_konto) VALUES ('Kowalski','Jan',1,'11'),('Nowak','Anna',2,'22')")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO placeokresy (rok_id,mies_id,typ,wyplata_nr,podstawowy,zus_rok,zus_miesiac) VALUES (2026,12,0,1,1,2026,12)")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO placeskladniki (nazwa,traktuj_jako) VALUES ('Przelew na rachunek (ROR)',53)")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc) VALUES (1,1,1,3000),(2,1,1,2000)")
        Dim r As New Zbiorowka
        r.ParametersSet(New Hashtable From {{"przelew.typ", 0}, {"rok", 2026}, {"miesiac", 12}, {"okresyid", "(1)"}})
        r.Init()
        Assert.Equal({3000D, 2000D}, r.Dane.Rows.Cast(Of DataRow).OrderBy(Function(x) CStr(x("name"))).Select(Function(x) CDec(x("kwota"))).ToArray)
    End Sub

    ' A notice of termination (umowa.o.prace.rozwiazanie) and a notice changing the terms
    ' (umowa.o.prace.wypowiedzenie) print without the answer about the conciliation commission.
    <Fact>
    Public Sub NoticesPrintWithoutTheCommissionAnswer()
        Dim cs As String = UseFirm("P001W")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicy (nazwisko,imie1) VALUES ('Kowalski','Jan')")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicyumowy (prac_id,rodzaj,dataumowy,okres_od,rozwiazana,rozw_typ,rozw_data,rozw_okres) VALUES (1,1,'2026-01-02','2026-01-02',1,1,'2026-12-31','1 miesiąc')")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicyumowy (prac_id,rodzaj,umowa_id,dataumowy,datazatrudnienia,rozw_data,rozw_okres) VALUES (1,2,1,'2026-11-30','2027-01-01','2026-12-31','1 miesiąc')")
        Dim r As New prKadryUmowaoPraceRozwiazanie
        r.ParametersSet(New Hashtable From {{"currentid", 1L}, {"data", #12/14/2026#}})
        r.Init()
        Assert.Equal(1, Part001Tests.Pages(Dokument(r)))
        Dim w As New prKadryUmowaoPraceWypowiedzenie
        w.ParametersSet(New Hashtable From {{"currentid", 2L}, {"data", #12/14/2026#}})
        w.Init()
        Assert.Equal(2, Part001Tests.Pages(Dokument(w)))
    End Sub

    ''' <summary>The printout's document (Print.priv_Print).</summary>
    Private Shared Function Dokument(ByVal r As Print) As PrintDocument
        Return CType(GetType(Print).GetProperty("priv_Print", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(r), PrintDocument)
    End Function

    ''' <summary>Draws a printout's first page on an A4 preview bitmap and asserts that nothing is drawn in x0..x1, y0..y1.</summary>
    Private Shared Sub AssertFirstPageBlank(ByVal r As Print, ByVal x0 As Integer, ByVal x1 As Integer, ByVal y0 As Integer, ByVal y1 As Integer)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim doc As PrintDocument = Dokument(r)
        doc.PrintController = New PreviewPrintController
        Using bmp As New Bitmap(827, 1169), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            GetType(PrintDocument).GetMethod("OnBeginPrint", flags).Invoke(doc, {New PrintEventArgs})
            GetType(PrintDocument).GetMethod("OnPrintPage", flags).Invoke(doc, {New PrintPageEventArgs(g, New Rectangle(40, 40, 747, 1089), New Rectangle(0, 0, 827, 1169), Nothing)})
            For y As Integer = y0 To y1
                For x As Integer = x0 To x1
                    Assert.True(bmp.GetPixel(x, y).R > 200, "drawn at " & x & "," & y)
                Next
            Next
        End Using
    End Sub

    ' The blank questionnaire (pracownicy.kwestionariusz.pusty): page 1's 20-row employment table
    ' and its numbered strip end above the footer, so no line crosses the footer band.
    <Fact>
    Public Sub BlankQuestionnaireTableEndsAboveTheFooter()
        UseFirm("P001K")
        Dim r As New prKadryKwestionariuszOsobowyPusty
        r.ParametersSet(New Hashtable From {{"data", #12/14/2026#}})
        ' The footer band (under its top line at 1114, above the bottom margin at 1129) left of its page number.
        AssertFirstPageBlank(r, 15, 600, 1115, 1128)
    End Sub

    ' The income certificate from civil contracts (zaswiadczenie.o.zarobkach.7) prints the contract's dates as dates.
    <Fact>
    Public Sub CivilContractDatesReadAsDates()
        Dim cs As String = UseFirm("P001U")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicy (nazwisko,imie1) VALUES ('Wiśniewski','Piotr')")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO umowyzlecenia (prac_id,rodzaj,datarozpoczecia,datazakonczenia) VALUES (1,1,'2026-12-01','2026-12-31')")
        Assert.Equal(CStr(#12/31/2026#), New Lanlerix.Kadry.Logic.Place().UmowyZleceniaGet(1).DataDo)
    End Sub

    ' Average employment (srednie.zatrudnienie, PFRON): the second row counts the able-bodied.
    <Fact>
    Public Sub AverageEmploymentCountsTheAbleBodied()
        Dim cs As String = UseFirm("P001S")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicy (nazwisko,imie1,plec,kod_ubezpieczenia,pracodawca_typ,dataprzyjecia) VALUES ('Kowalski','Jan',0,'011000',0,'2026-01-01')")
        Dim tb(,) As Decimal = New Lanlerix.Kadry.Logic.Kadry().SrednieZatrudnienieNaDzien(#12/1/2026#, False)
        Assert.Equal(1D, tb(0, 0))
        Assert.Equal(1D, tb(1, 0))
    End Sub

    ' Płace → Listy płac, a 'Lista płac pełna' list (deflista 3) printed (listaplac): its 53 columns
    ' are laid out, so the page draws instead of failing with an index out of the array's bounds.
    <Fact>
    Public Sub FullPayListPrints()
        Dim cs As String = UseFirm("P001L")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO placeokresy (nazwa,rok_id,mies_id,typ,wyplata_nr,podstawowy,zamkniety,wyp_dzien,wyp_miesiac,wyp_rok,zus_rok,zus_miesiac,us_rok,us_miesiac) VALUES ('12/2026',2026,12,0,1,1,0,31,12,2026,2026,12,2026,12)")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pl_listaplac (deflista_id,okres_id,numer,nazwa,data,val1,val9) VALUES (3,1,'1/PL/12/2026','Lista płac (p)','2026-12-31','LP','Dni chor.')")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pl_listaplac_d (lista_id,row,prac_id,val1,val2,val9) VALUES (1,1,1,'1','Kowalczyk',5)")
        Dim r As New prPlaceListaPlac(0)
        r.ParametersSet(New Hashtable From {{"currentid", 1L}, {"orientacja.pionowa", False}})
        r.Init()
        Assert.Equal(1, Part001Tests.Pages(Dokument(r)))
    End Sub
    ' The address card (pracownicy.adresy) is asked for without a year: its page still draws.
    <Fact>
    Public Sub AddressCardPrintsWithoutAYear()
        Dim cs As String = UseFirm("P001A")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicy (nazwisko,imie1) VALUES ('Nowak','Anna')")
        Dim r As New prKadryAdresy
        r.ParametersSet(New Hashtable From {{"pracid", 1L}, {"data", #12/14/2026#}})
        r.Init()
        Assert.Equal(1, Part001Tests.Pages(Dokument(r)))
    End Sub

    ' Attendance lists previewed and then printed (the same printout drawn twice): each run numbers
    ' its employees from 1, so the second run ends at 2 again, not at 4.
    <Fact>
    Public Sub AttendanceListsNumberEachRunFromOne()
        Dim cs As String = UseFirm("P001O")
        Lanlerix.Common.ADONET.ExecuteQuery(cs, "INSERT INTO pracownicy (nazwisko,imie1) VALUES ('Nowak','Anna'),('Zieliński','Jan')")
        For Each r As Print In New Print() {New prCzasPracyListaObecnosci, New prCzasPracyListaObecnosciCzystaPoj}
            r.ParametersSet(New Hashtable From {{"groupid", -1L}, {"groupidname", "Wszyscy"}, {"rok", 2026}, {"miesiac", 12}, {"data", #12/14/2026#}})
            r.Init()
            Dim nr As Reflection.FieldInfo = r.GetType().GetField("_Nr", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            For run As Integer = 1 To 2
                Part001Tests.Pages(Dokument(r))
                Assert.Equal(2, nr.GetValue(r))
            Next
        Next
    End Sub
End Class
