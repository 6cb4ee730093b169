' Lays out printable HR documents on top of shared print base classes: a one-page referral for
' medical examinations, an employee address card, several tabular training reports and an
' equipment list per employee. The form-style classes draw in PrintTitle and PrintDetail, moving a
' vertical cursor pos down the page box by box. The tabular classes only configure column headers,
' widths, alignment and formats in Init and then hand prReportBase a data set from Logic.Kadry.
' Per-report inputs come from Me.Parameters, and RequiredParameters names the keys a report
' declares as required.
#Region "Imports"
Imports Lanlerix.Kadry.Logic.Kadry
Imports Lanlerix.Controls.Basic
#End Region

#Region "Skierowanie na badania"
''' <summary>
''' One-page referral form: the employee block, the legal preamble, the requested examination, the
''' ruling type picked from parameter s3, the workstation descriptions and the signature area.
''' </summary>
Public Class prBadaniaSkierowanie
  Inherits Lanlerix.Kadry.Wydruki.prHF_firma_Base

#Region "Defines"
  Private Empty As Boolean = False
  Protected LogicKadry As Logic.Kadry = New Logic.Kadry
#End Region

#Region "Constructors"
  Public Sub New()
    MyBase.New()
    Me.DocumentName = "Skierownie na badania"
    ' The title section is 50 high; PrintTitle draws its lower rule 10 above that, at 40.
    Me(Print.enSections.Title) = 50

    ' The page count is fixed at one, so the whole form has to fit on a single page.
    Me.CalculatePagesMode = enCalculatePagesMode.Fixed
    Me.MaxPage = 1 ' ustawiamy na jedną strona maxymalnie

    Me.StandardFont = Me.Fonts(enStandardFont.Tekst10)
  End Sub
#End Region

  Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
    MyBase.PrintTitle(g)

    g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
    Title(g, "SKIEROWANIE NA BADANIA LEKARSKIE")
    g.DrawLine(Pens.DarkBlue, 0, Me(Print.enSections.Title) - 10, PageWidth, Me(Print.enSections.Title) - 10)
  End Sub

  Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
    ' Parameters s1–s5 carry the form inputs. s1 picks the tense of the first workstation line, s2
    ' and s4 are printed in boxes, s3 selects the ruling text and s5 is the long wrapped
    ' workstation description.
    Dim pracid As Long = CType(Me.Parameters("pracid", ""), Long)
    Dim spos As Integer = Me.Parameters("s1")
    Dim stanowisko As String = Me.Parameters("s2")
    Dim true_badania As Integer = Me.Parameters("s3")
    Dim badania_opis As String
    Dim opis_stanowiska As String = Me.Parameters("s4")
    Dim opis_stanowiska2 As String = Me.Parameters("s5")

    ' Column edges: Cols(0) and Cols(4) span the full width, and Cols(3)=400 is where the
    ' label/value split falls in the two transfer-workstation rows.
    Dim Cols() As Integer = New Integer() {0, 140, 350, 400, Me.PageWidth}
    Dim pos As Integer

    'kadry
    pos = 0
    ' The employee data block starts at the top of the detail area, and pos then continues from
    ' the value it holds after this call.
    Me.KadryPracownik(g, pracid, pos, 0, "DANE OSOBY")

    pos += 15
    ' pos is not changed between these four preamble lines.
    Me.DrawString(g, "Zgodnie z art.201 i 229 k.p. oraz rozporządzeniem MZiOS z dnia 30.05.96r. w sprawie", 0, pos)
    Me.DrawString(g, "przeprowadzania badań lekarskich pracowników, zakresu profilaktycznej opieki zdrowotnej", 0, pos)
    Me.DrawString(g, "nad pracownikami oraz orzeczeń lekarskich wydawanych do celów przewidzianych w Kodeksie", 0, pos)
    Me.DrawString(g, "pracy (Dz.U.Nr.69,poz.332), uprzejmie proszę o:", 0, pos)

    pos += 15
    Me.RamkiGrupujace(g, 1, "Przeprowadzenie badania lekarskiego (art. 201 i 229 k.p.)", pos, enRamkiIloscWierszy.Wiersze2, Cols(4))

    Me.RamkaPojedyncza(g, stanowisko, Cols(0), Cols(4), pos)
    Me.RamkaAddWysokosc(pos)

    pos += 5

    ' Values of s3 outside 0–7 match no Case, so the ruling box stays blank. 0 prints "brak".
    badania_opis = ""
    Select Case true_badania
      Case 0
        badania_opis = "brak"
      Case 1
        badania_opis = "o utracie przez pracownika zdolności do wykonywania dotychczasowej pracy (art. 43 pkt 2 k.p.)"
      Case 2
        badania_opis = "o konieczności przeniesienia pracownika do innej pracy ze względu na stwierdzenie szkodliwego wpływu wykonywanej pracy na zdrowie pracownika (art.55 § 1 k.p.)"
      Case 3
        badania_opis = "stwierdzającego, że ze względu na stan ciąży  kobieta nie powinna wykonywać pracy dotychczasowej ( art. 179 § 1 pkt. 2 k.p. )"
      Case 4
        badania_opis = "stwierdzającego, że dana praca  zagraża zdrowiu młodocianego ( art. 201 § 2 k.p.)"
      Case 5
        badania_opis = "o braku przeciwwskazań  do wykonania pracy na określonym stanowisku ( art.229 § 4  k.p)"
      Case 6
        badania_opis = "stwierdzającego u pracownika objawy wskazujące na powstanie choroby zawodowej (art. 230 § 1 k.p.)"
      Case 7
        badania_opis = "stwierdzającego niezdolność do wykonywania dotychczasowej pracy u pracownika, który uległ wypadkowi przy pracy lub u którego stwierdzono chorobę zawodową, lecz nie zaliczono go do żadnej z grup inwalidów (art. 231 k.p.)"
    End Select

    Me.RamkiGrupujace(g, 2, "Wydanie orzeczenia lekarskiego:", pos, enRamkiIloscWierszy.Wiersze4, Cols(4))
    ' The ruling text wraps inside a box starting 23 from the left and 57 high. pos then moves 77,
    ' which leaves 20 below the box before the next group.
    Dim Rect As New Rectangle(23, pos, Me.PageWidth - 23, 57)
    Me.DrawStringWrap(g, badania_opis, Me.Fonts(enStandardFont.Tekst10), Brushes.Black, Rect, 1)
    pos += 77

    Me.RamkiGrupujace(g, 0, "Opis stanowisk pracy, czynników szkodliwych dla zdrowia lub warunków uciążliwych oraz informacji o", pos, enRamkiIloscWierszy.Wiersze22, Cols(4))
    Me.RamkaGrupujacaGorna(g, "aktualnych wynikach badań i pomiarów czynników szkodliwych dla zdrowia wykonanych na tych stanowiskach", pos, Cols(4))
    ' With s1 = 0 the line reads "jest" (currently employed). Any other value gives "ma być".
    Me.RamkaPojedyncza(g, "1. Stanowisko pracy, na którym pracownik " & IIf(spos = 0, "jest", "ma być") & " zatrudniony: ", Cols(0), Cols(4), pos, enWypelnienie.Lekkie)
    Me.RamkaAddWysokosc(pos)
    Me.RamkaPojedyncza(g, opis_stanowiska, Cols(0), Cols(4), pos)
    Me.RamkaAddWysokosc(pos)
    Me.RamkaPojedyncza(g, "Opis stanowiska: ", Cols(0), Cols(4), pos, enWypelnienie.Lekkie)
    Me.RamkaAddWysokosc(pos)

    ' The free-text description wraps in a 114-high box in the smaller Tekst8 font. pos moves by
    ' exactly that height, so longer text is cut off rather than pushing later rows down.
    Rect = New Rectangle(23, pos, Me.PageWidth - 23, 114)
    Me.DrawStringWrap(g, opis_stanowiska2, Me.Fonts(enStandardFont.Tekst8), Brushes.Black, Rect, 1)
    pos += 114
    Me.RamkaPojedyncza(g, "2. Stanowisko pracy, na które pracownik może być przeniesiony:", Cols(0), Cols(4), pos)
    Me.RamkaAddWysokosc(pos)
    ' Each transfer option gets a label/value row with an empty value. Two RamkaAddWysokosc calls
    ' after the description label leave blank space to fill in by hand.
    Me.RamkaPodwojna(g, "a) stanowisko", "", Cols(0), Cols(3), Cols(4), pos)
    Me.RamkaAddWysokosc(pos)
    Me.DrawString(g, "Opis stanowiska: ", 23, pos)
    Me.RamkaAddWysokosc(pos)
    Me.RamkaAddWysokosc(pos)
    Me.RamkaPodwojna(g, "b) stanowisko", "", Cols(0), Cols(3), Cols(4), pos)
    Me.RamkaAddWysokosc(pos)
    Me.DrawString(g, "Opis stanowiska: ", 23, pos)
    Me.RamkaAddWysokosc(pos)
    Me.RamkaAddWysokosc(pos)
    Me.RamkaPojedyncza(g, "Proszę o określenie w zaświadczeniu lekarskim, na których z ww. stanowisk można zatrudnić wyżej", Cols(0), Cols(4), pos)
    Me.RamkaAddWysokosc(pos)
    Me.RamkaPojedyncza(g, "wymienionego pracownika ( § 4 ust. 2 pkt.  ww. rozporządzenia MZi OS) ", Cols(0), Cols(4), pos)
    Me.RamkaAddWysokosc(pos)

    ' The signature sits 75 below the last box, placed at two thirds of the page width. For
    ' example, a page 690 wide puts it at 460.
    pos += 75
    Me.Podpisy(g, "(pieczątka i podpis pracodawcy)", pos, PageWidth / 3 * 2, 50)

  End Sub
End Class
#End Region

#Region "Karta adresowa pracownika"
''' <summary>
''' Address card showing the employee's name, then three address groups, each with its own landline
''' and mobile fields.
''' </summary>
Public Class prKadryAdresy
  Inherits Lanlerix.Kadry.Wydruki.prHF_firma_Base

#Region "Defines"
  Private LogicKadry As Logic.Kadry = New Logic.Kadry
#End Region

#Region "Constructors"
  Public Sub New()
    MyBase.New()
    Me.DocumentName = "Karta adresów"
  End Sub
#End Region

  Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
    MyBase.PrintTitle(g)

    Dim rok As Integer = Me.Parameters("rok", 0)
    Dim textTitles() As String = New String() {"Dane adresowe pracownika"}
    g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
    Me.Title(g, textTitles)
    g.DrawLine(Pens.DarkBlue, 0, Me(Print.enSections.Title), PageWidth, Me(Print.enSections.Title))
  End Sub

  Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
    MyBase.PrintDetail(g)

    Dim pracid As Long = CType(Me.Parameters("pracid", ""), Long)
    Dim pos As Integer = 20

    ' Each row is a label/value pair in two halves. The left pair runs 0–120–330 and the right
    ' pair 330–450–680, and single-value rows span 0–680.
    Dim Cols() As Integer = New Integer() {0, 120, 330, 450, 680}

    ' One cPracownik instance serves all three address groups. SetAdres switches which address
    ' Adres and GminaPowiatOpis return, so each group must be drawn after its SetAdres call and
    ' before the next one.
    Dim empl As New Logic.Kadry.cPracownik(pracid)


    '-----------------------------------------
    ' -- dane personalne --
    Me.RamkiGrupujace(g, 1, "Pracownik", pos, enRamkiIloscWierszy.Wiersze2, Cols(4))

    Me.RamkaPodwojna(g, "Imiona", empl.Imiona, Cols(0), Cols(1), Cols(2), pos)
    Me.RamkaPodwojna(g, "Nazwisko", empl.Nazwisko, Cols(2), Cols(3), Cols(4), pos)

    Me.RamkaAddWysokosc(pos)
    '-----------------------------------------
    ' -- adres --
    pos += 20
    Me.RamkiGrupujace(g, 2, "Adres zameldowania", pos, enRamkiIloscWierszy.Wiersze3, Cols(4))

    ' The first group is drawn before any SetAdres call, so it shows whatever address the
    ' cPracownik constructor selects.
    Me.RamkaPojedyncza(g, empl.Adres & empl.GminaPowiatOpis, Cols(0), Cols(4), pos)
    Me.RamkaAddWysokosc(pos)

    ' The phone fields differ per group by prefix: none for the registered address, am_ for
    ' residence and ak_ for correspondence.
    Me.RamkaPodwojna(g, "Telefon", empl.Field("telefon1", ""), Cols(0), Cols(1), Cols(2), pos)
    Me.RamkaPodwojna(g, "Tel.komórkowy", empl.Field("telefon2", ""), Cols(2), Cols(3), Cols(4), pos)

    Me.RamkaAddWysokosc(pos)

    '-----------------------------------------
    ' -- adres zamieszakania --
    empl.SetAdres(cPracownik.enAdresTyp.Zamieszkania)
    pos += 20
    Me.RamkiGrupujace(g, 3, "Adres zamieszkania", pos, enRamkiIloscWierszy.Wiersze3, Cols(4))

    Me.RamkaPojedyncza(g, empl.Adres & empl.GminaPowiatOpis, Cols(0), Cols(4), pos)
    Me.RamkaAddWysokosc(pos)

    Me.RamkaPodwojna(g, "Telefon", empl.Field("am_telefon1", ""), Cols(0), Cols(1), Cols(2), pos)
    Me.RamkaPodwojna(g, "Tel.komórkowy", empl.Field("am_telefon2", ""), Cols(2), Cols(3), Cols(4), pos)

    Me.RamkaAddWysokosc(pos)

    '-----------------------------------------
    ' -- adres korespondencji --
    empl.SetAdres(cPracownik.enAdresTyp.Korespondencja)
    pos += 20
    Me.RamkiGrupujace(g, 4, "Adres korespondencji", pos, enRamkiIloscWierszy.Wiersze3, Cols(4))

    Me.RamkaPojedyncza(g, empl.Adres & empl.GminaPowiatOpis, Cols(0), Cols(4), pos)
    Me.RamkaAddWysokosc(pos)

    Me.RamkaPodwojna(g, "Telefon", empl.Field("ak_telefon1", ""), Cols(0), Cols(1), Cols(2), pos)
    Me.RamkaPodwojna(g, "Tel.komórkowy", empl.Field("ak_telefon2", ""), Cols(2), Cols(3), Cols(4), pos)

    Me.RamkaAddWysokosc(pos)
  End Sub

End Class
#End Region

#Region "Szkolenia w firmie"
''' <summary>
''' Shared column layout for the company-wide training reports. Subclasses call MyBase.Init first
''' and then set titles and ReportData.
''' </summary>
Public Class prKadrySzkolenia
  Inherits Lanlerix.Kadry.Wydruki.prReportBase

#Region "Defines"
  Protected LogicKadry As Logic.Kadry = New Logic.Kadry
#End Region

  Public Sub New()
    MyBase.New()
    Me.DocumentName = "Szkolenia"
  End Sub

  Public Overrides Sub Init()
    MyBase.Init()

    ' The first header row has two groups. Their edges come from ReportHeadersWidth {0,450,680},
    ' so "Szkolenie" covers the name and employee columns (0–225, 225–450) and "Daty" covers the
    ' two date columns (450–550, 550–680).
    Me.ReportHeaders1 = New String() {"Szkolenie", "Daty"}
    Me.ReportHeaders2 = New String() {"Nazwa", "Pracownik", "Wykonania", "Ważności"}

    ' ReportAlignment, ReportColsWidth segments and ReportFmt are matched by index to the four
    ' ReportHeaders2 columns, so all four arrays must keep the same count.
    Me.ReportAlignment = New ContentAlignment() _
           {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}

    Me.ReportHeadersWidth = New Integer() {0, 450, 680}
    Me.ReportColsWidth = New Integer() {0, 225, 450, 550, 680}
    Me.ReportFmt = New Print.enFmt() _
           {Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enDate, Print.enFmt.enDate}
  End Sub

End Class

#Region "Wydruki ze szkoleń w firmie"
''' <summary>
''' Trainings whose validity ends around a given date. datawaznosci is the cutoff and dataforward is
''' passed on as an integer offset.
''' </summary>
Public Class prKadrySzkoleniaWaznosc
  Inherits Lanlerix.Kadry.Wydruki.prKadrySzkolenia

  Public Sub New()
    MyBase.New()
  End Sub

  Public Overrides Sub Init()
    MyBase.Init()

    ' pobieramy parametry
    Dim waznosci As Date = CType(Me.Parameters("datawaznosci", ""), Date)
    Dim dataForward As Integer = CType(Me.Parameters("dataforward", ""), Integer)

    ' parametry tytulu
    Me.ReportTitles = New String() {"Szkolenia", "kończące się terminy ważności"}

    Dim onreport As Boolean = True
    ' onreport defaults to True. If the stored value cannot be converted to Boolean, the exception
    ' is swallowed and True is kept.
    Try
      onreport = CType(Me.Parameters("onreport", True), Boolean)
    Catch ex As Exception

    End Try

    ' pobramy dane
    Me.ReportData = LogicKadry.SzkoleniaListWgTerminuWaznosci(waznosci, dataForward, onreport)
  End Sub

  Public Overrides Function RequiredParameters() As String()
    Return New String() {"datawaznosci"}
  End Function

End Class

''' <summary>
''' Employees without valid training for one group as of the data date. 0 is passed where the
''' single-employee variant passes currentid.
''' </summary>
Public Class prKadrySzkoleniaWaznoscBrak
  Inherits Lanlerix.Kadry.Wydruki.prKadrySzkolenia

  Public Sub New()
    MyBase.New()
  End Sub

  Public Overrides Sub Init()
    MyBase.Init()

    ' pobieramy parametry
    Dim waznosci As Date = CType(Me.Parameters("data", ""), Date)
    Dim groupid As Long = CType(Me.Parameters("groupid", ""), Long)
    Dim groupidname As String = Me.Parameters("groupidname", "")

    ' parametry tytulu
    Me.ReportTitles = New String() {"Szkolenia", "Pracownicy bez ważnych szkoleń, dla: " & groupidname}

    ' pobramy dane
    Me.ReportData = LogicKadry.SzkoleniaListWgTerminuWaznosciBrak(waznosci, groupid, 0, True)
  End Sub

  Public Overrides Function RequiredParameters() As String()
    Return New String() {"data"}
  End Function

End Class

''' <summary>
''' Same query as prKadrySzkoleniaWaznoscBrak, but currentid is passed through as the third
''' argument, and RequiredParameters also lists currentid.
''' </summary>
Public Class prKadrySzkoleniaWaznoscBrak1
  Inherits Lanlerix.Kadry.Wydruki.prKadrySzkolenia

  Public Sub New()
    MyBase.New()
  End Sub

  Public Overrides Sub Init()
    MyBase.Init()

    ' pobieramy parametry
    Dim waznosci As Date = CType(Me.Parameters("data", ""), Date)
    Dim groupid As Long = CType(Me.Parameters("groupid", ""), Long)
    Dim groupidname As String = Me.Parameters("groupidname", "")
    Dim pracid As Long = CType(Me.Parameters("currentid", ""), Long)

    ' parametry tytulu
    Me.ReportTitles = New String() {"Szkolenia", "Pracownicy bez ważnego szkolenia, dla: " & groupidname}

    ' pobramy dane
    Me.ReportData = LogicKadry.SzkoleniaListWgTerminuWaznosciBrak(waznosci, groupid, pracid, True)
  End Sub

  Public Overrides Function RequiredParameters() As String()
    Return New String() {"data", "currentid"}
  End Function

End Class


''' <summary>
''' No parameters are read; the list comes only from SzkoleniaListNieWykonane(True).
''' </summary>
Public Class prKadrySzkoleniaNieWykonane
  Inherits Lanlerix.Kadry.Wydruki.prKadrySzkolenia

  Public Sub New()
    MyBase.New()
  End Sub

  Public Overrides Sub Init()
    MyBase.Init()

    ' parametry tytulu
    Me.ReportTitles = New String() {"Szkolenia", "nie zrealizowane"}

    ' pobramy dane
    Me.ReportData = LogicKadry.SzkoleniaListNieWykonane(True)
  End Sub

End Class

Public Class prKadrySzkoleniaWykonane
  Inherits Lanlerix.Kadry.Wydruki.prKadrySzkolenia

  Public Sub New()
    MyBase.New()
  End Sub

  Public Overrides Sub Init()
    MyBase.Init()

    ' pobieramy parametry
    Dim pracid As Long = CType(Me.Parameters("currentid", 0), Long)
    Dim groupid As Long = CType(Me.Parameters("groupid", ""), Long)
    Dim groupidname As String = Me.Parameters("groupidname", "")

    ' parametry tytulu
    Me.ReportTitles = New String() {"Szkolenia", "Zrealizowane, dla: " & groupidname}

    ' pobramy dane
    Me.ReportData = LogicKadry.SzkoleniaListWykonane(pracid, groupid)
  End Sub

End Class
#End Region
#End Region

#Region "Szkolenia pracownika"
''' <summary>
''' Base for the single-employee training reports. It adds an employee header above the table and a
''' narrower employee-specific column set.
''' </summary>
Public Class prKadrySzkoleniaPracownikowBase
  Inherits Lanlerix.Kadry.Wydruki.prReportBase

#Region "Defines"
  Protected LogicKadry As Logic.Kadry = New Logic.Kadry
  ''' <summary>
  ''' Set by the subclasses' Init and read by PrintTitle, so Init has to run before the title is
  ''' printed.
  ''' </summary>
  Protected _PracID As Long ' identyfikator pracownika
#End Region

  Public Sub New()
    MyBase.New()
    Me.DocumentName = "Szkolenia pracownika"
    ' The title section is 140 high to fit the three employee lines drawn from pos 50.
    Me(Print.enSections.Title) = 140
  End Sub

  Public Overrides Sub Init()
    MyBase.Init()

    Me.ReportHeaders1 = New String() {"Szkolenie", "Daty"}
    Me.ReportHeaders2 = New String() {"Nazwa", "Nr zaświadczenia", "Wykonania", "Ważności"}

    Me.ReportAlignment = New ContentAlignment() _
           {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}

    Me.ReportHeadersWidth = New Integer() {0, 450, 680}
    ' The name column is widened to 0–300 because the second column holds a certificate number
    ' instead of an employee name.
    Me.ReportColsWidth = New Integer() {0, 300, 450, 550, 680}
    Me.ReportFmt = New Print.enFmt() _
           {Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enDate, Print.enFmt.enDate}

  End Sub

  Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
    MyBase.PrintTitle(g)

    Dim pos As Integer = 50
    Dim pracid As Logic.Kadry.cPracownik
    ' A fresh cPracownik is built from _PracID each time the title is printed.
    pracid = New cPracownik(Me._PracID)

    ' pos stays at 50 in all three calls here.
    Me.DrawString(g, "Nazwisko i imię: " & pracid.Name, 0, pos)
    Me.DrawString(g, "Data i miejsce urodzenia: " & pracid.DataUrodzenia & ", " & pracid.Field("MIEJSCEURODZ", ""), 0, pos)
    Me.DrawString(g, "Stanowisko pracy: " & pracid.Field("stanowisko", ""), 0, pos)
  End Sub

  Public Overrides Function RequiredParameters() As String()
    Return New String() {"pracid"}
  End Function


End Class

''' <summary>
''' Lists all trainings of the employee given by pracid, passing 0 as the second argument to
''' SzkoleniaPracownika.
''' </summary>
Public Class prKadrySzkoleniaPracownikow
  Inherits Lanlerix.Kadry.Wydruki.prKadrySzkoleniaPracownikowBase
  Public Sub New()
    MyBase.New()
  End Sub

  Public Overrides Sub Init()
    MyBase.Init()

    ' pobieramy parametry
    _PracID = CType(Me.Parameters("pracid", ""), Long)

    ' parametry tytulu
    Me.ReportTitles = New String() {"Szkolenia pracownika"}

    ' pobramy dane
    Me.ReportData = LogicKadry.SzkoleniaPracownika(_PracID, 0)
  End Sub

End Class

''' <summary>
''' Training card: same query as prKadrySzkoleniaPracownikow, but currentid is passed as the second
''' argument and is also required.
''' </summary>
Public Class prKadrySzkoleniaPracownikowKartaSzkolenia
  Inherits Lanlerix.Kadry.Wydruki.prKadrySzkoleniaPracownikowBase
  Public Sub New()
    MyBase.New()
  End Sub

  Public Overrides Sub Init()
    MyBase.Init()

    ' pobieramy parametry
    _PracID = CType(Me.Parameters("pracid", ""), Long)
    Dim curentid As Long = CType(Me.Parameters("currentid", ""), Long)

    ' parametry tytulu
    Me.ReportTitles = New String() {"Karta szkolenia"}

    ' pobramy dane
    Me.ReportData = LogicKadry.SzkoleniaPracownika(_PracID, curentid)
  End Sub

  Public Overrides Function RequiredParameters() As String()
    Return New String() {"pracid", "currentid"}
  End Function


End Class
#End Region

#Region "Wyposażenie"
''' <summary>
''' Base for the equipment reports. It only sets the document name and provides a Logic.Kadry
''' instance.
''' </summary>
Public Class prKadryWyposazenie
  Inherits prReportBase

#Region "Defines"
  Protected LogicKadry As Logic.Kadry = New Logic.Kadry
#End Region

  Public Sub New()
    MyBase.New()
    Me.DocumentName = "Wyposażenie"
  End Sub
End Class

Public Class prKadryWyposazeniePrac
  Inherits prKadryWyposazenie

  Public Sub New()
    MyBase.New()
  End Sub

  Public Overrides Sub Init()
    MyBase.Init()

    ' "Wyposażenie" spans 0–470, covering the name (0–400) and the right-aligned decimal quantity
    ' (400–470). "Daty" spans the issue and return dates (470–560, 560–680).
    Me.ReportHeaders1 = New String() {"Wyposażenie", "Daty"}
    Me.ReportHeaders2 = New String() {"Nazwa", "Ilość", "Wypożycz.", "Zwrotu"}

    Me.ReportAlignment = New ContentAlignment() _
           {ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}

    Me.ReportHeadersWidth = New Integer() {0, 470, 680}
    Me.ReportColsWidth = New Integer() {0, 400, 470, 560, 680}
    Me.ReportFmt = New Print.enFmt() _
           {Print.enFmt.enString, Print.enFmt.enDecimal, Print.enFmt.enDate, Print.enFmt.enDate}

    ' parametry tytulu
    Me.ReportTitles = New String() {"Wyposażenie", "Dla: " & Me.Parameters("prac.name", "")}

    ' pobramy dane
    Me.ReportData = LogicKadry.WyposazenieDlaOsoby(CType(Me.Parameters("pracid", ""), Long))
  End Sub

End Class
#End Region
