' Prints Polish HR documents: an employment certificate, a three-part personnel-file numbering
' sheet, document-manager reports of employees lacking documents, and a notice of work in special
' conditions. Each class overrides Init to read its Parameters and load data through a Kadry logic
' object. Its section print overrides then draw that data at a running vertical offset. Section
' heights and page-count mode set in the constructor or Init fix how much room each section gets.
' The report classes fill column headers, widths, alignments and formats, and leave drawing to
' prReportBase.
Imports System.Data.SqlClient
Imports System.Drawing

Imports Lanlerix.Common.ADONET
Imports KadryLogic = Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry.Logic.Kadry
Imports Lanlerix.Wydruki
Imports System.Linq
Public Class prKadrySwiadectwoPracy
    Inherits prHFBase

    Protected LogicKadry As New KadryLogic.Kadry()

    ''' <summary>
    ''' Selects the title suffix: 2 appends DUPLIKAT, 3 appends SPROSTOWANIE, and any other value
    ''' prints the plain title.
    ''' </summary>
    Public Typ As Integer = 1

    ''' <summary>
    ''' Filled in Init; SPDetail0 holds the lines of point 2 drawn in the title section, and
    ''' SPDetail1 holds the lines printed one per detail row.
    ''' </summary>
    Dim Swiadectwo As KadryLogic.Kadry.StructSwiadectwoPracy
    Dim SPDetail0(), SPDetail1() As String
    Dim PracID As Long

    ''' <summary>
    ''' X positions of frame columns; cols(4) is the full frame width used by every grouping frame.
    ''' </summary>
    Dim cols() As Integer = New Integer() {0, 190, 300, 470, 680}

    Public Sub New()
        Sections(enSections.Detail) = 20
        Sections(enSections.EndPage) = 1
        ' The title height is not set here because it depends on the number of point-2 lines,
        ' known only after Init loads the certificate.
        Sections(enSections.Summary) = 110

        CalculatePagesMode = enCalculatePagesMode.Calculate

    End Sub
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"currentid"}
    End Function
    Public Overrides Sub Init()
        MyBase.Init()

        ' A positive currentid loads that certificate and takes the employee from it; otherwise
        ' the current certificate of the employee in pracid is loaded.
        Dim ID As Long = CLng(Parameters("currentid", 0))
        If ID > 0 Then

            Swiadectwo = LogicKadry.SwiadectwoPracyGet(ID)
            PracID = Swiadectwo.PracID

        Else
            PracID = CLng(Parameters("pracid", 0))
            Swiadectwo = LogicKadry.SwiadectwoPracyAktualneGet(PracID)
        End If

        Dim Prac As New KadryLogic.Kadry.cPracownik(PracID)
        Dim F As New KadryLogic.Firma(False)
        DocumentName = Prac.Name_File & "_" & F.NazwaSkrocona_File & "_Swiadectwo_pracy"

        Dim S As String = Swiadectwo.Dane0
        ' One Replace pass collapses doubled line breaks, so three consecutive breaks still leave
        ' one empty line. Line feeds are then removed and the text is split on carriage returns,
        ' giving one array element per line; text without breaks gives one element.
        S = S.Replace(vbNewLine & vbNewLine, vbNewLine)
        SPDetail0 = S.Replace(Chr(10), "").Split(Chr(13))

        S = Swiadectwo.Dane1
        S = S.Replace(vbNewLine & vbNewLine, vbNewLine)
        SPDetail1 = S.Replace(Chr(10), "").Split(Chr(13))

        ' Reserves two 19-pixel rows per point-2 line, for the split at "w wymiarze", plus one
        ' spare row; for 2 lines this is 440 + 19 * 5 = 535.
        Sections(enSections.Title) = 440 + 19 * (SPDetail0.Length * 2 + 1)

    End Sub
    Protected Overrides Sub PrintHeader(ByVal g As Graphics)

        PrintMiastoData(g, Swiadectwo.Data)

    End Sub
    Protected Overrides Sub PrintTitle(ByVal g As Graphics)
        MyBase.PrintTitle(g)
        ' i is the running vertical position shared by every drawing call in this section.
        Dim i As Integer = 0
        FirmaPieczecShort(g, i)

        Dim F As New KadryLogic.Firma(False)

        DrawString(g, F.RegonString & ", EKD: " & F.Field("EKD"), Fonts(enStandardFont.Tekst8), 150, i, HorizontalAlignment.Center)
        i += 5

        Dim tytul As String = "ŚWIADECTWO PRACY"
        Select Case Typ
            Case 2 : tytul += " DUPLIKAT"
            Case 3 : tytul += " SPROSTOWANIE"
        End Select

        Title(g, tytul, i)

        KadryPracownikSP(g, PracID, i, 0, "1. Stwierdza się, że pracownik:")

        i += 5
        KadryFirma(g, i, 0, "Był zatrudniony w:")

        i += 5

        RamkiGrupujace(g, 0, "Świadectwo wystawiono za okres", i, enRamkiIloscWierszy.Wiersze2, cols(4))

        RamkaPodwojna(g, "Okres od", Swiadectwo.OkresOD, cols(0), cols(1), cols(2), i)
        RamkaPodwojna(g, "Okres do", Swiadectwo.OkresDO, cols(2), cols(3), cols(4), i)

        RamkaAddWysokosc(i)

        i += 5

        ' The filled frame below is (n * 2 + 1) * 19 high, matching the height reserved in Init.
        Dim n = SPDetail0.Length

        RamkiGrupujace(g, 0, "2. W okresie zatrudnienia pracownik(ca) wykonywał(a) pracę", i, enRamkiIloscWierszy.Wiersze1, cols(4))

        RamkaBase(g, 0, i, 20, (n * 2 + 1) * 19, enWypelnienie.Mocne)

        For j As Integer = 0 To n - 1
            Dim s = SPDetail0(j)
            ' InStr is 1-based and returns 0 when the phrase is absent. When it is present, the
            ' text before it goes on one row and the phrase with the rest on the next; "stanowisko
            ' X w wymiarze 1/1" prints "stanowisko X " and then "w wymiarze 1/1".
            Dim idx = InStr(s, "w wymiarze")
            If idx = 0 Then
                DrawString(g, s, Fonts(enStandardFont.Tekst8), StandardBrush, 23, i + 0)
            Else
                DrawString(g, Left(s, idx - 1), Fonts(enStandardFont.Tekst8), StandardBrush, 23, i + 0)
                i += 19

                DrawString(g, Mid(s, idx), Fonts(enStandardFont.Tekst8), StandardBrush, 23, i + 0)
            End If

            i += 19
        Next

        i += 5

        RamkiGrupujace(g, 0, "3. Stosunek pracy ustał w wyniku:", i, enRamkiIloscWierszy.Wiersze6, cols(4))

        ' RodzajID 0 puts the Rozwiazanie text under b), 1 puts it under c), and any other value
        ' prints RodzajName under a). Each wrapped text gets a 57-pixel box, three 19-pixel rows.
        Select Case Swiadectwo.RodzajID
            Case 0 To 1
                Select Case Swiadectwo.RodzajID
                    Case 0
                        DrawString(g, "a) rozwiązania - nie dotyczy", Fonts(enStandardFont.Tekst8), 23, i)
                        Dim r As New Rectangle(23, i, PageWidth - 23, 57)
                        DrawStringWrap(g, "b) przypadek szczególny: " & Swiadectwo.Rozwiazanie, Fonts(enStandardFont.Tekst8), Brushes.Black, r, 1)
                        i += 57
                        DrawString(g, "c) wygaśnięcia - nie dotyczy", Fonts(enStandardFont.Tekst8), 23, i)
                    Case 1
                        DrawString(g, "a) rozwiązania - nie dotyczy", Fonts(enStandardFont.Tekst8), 23, i)
                        DrawString(g, "b) przypadek szczególny- nie dotyczy", Fonts(enStandardFont.Tekst8), 23, i)

                        Dim r As New Rectangle(23, i, PageWidth - 23, 57)
                        DrawStringWrap(g, "c) wygaśnięcia: " & Swiadectwo.Rozwiazanie, Fonts(enStandardFont.Tekst8), Brushes.Black, r, 1)

                        i += 57
                End Select
            Case Else
                Dim r As New Rectangle(23, i, PageWidth - 23, 57)
                DrawStringWrap(g, "a) rozwiązania: " & Swiadectwo.RodzajName, Fonts(enStandardFont.Tekst8), Brushes.Black, r, 1)
                i += 57
                DrawString(g, "b) przypadek szczególny - nie dotyczy", Fonts(enStandardFont.Tekst8), 23, i)

                DrawString(g, "c) wygaśnięcia - nie dotyczy", Fonts(enStandardFont.Tekst8), 23, i)
        End Select

    End Sub
    Protected Overrides Sub PrintDetail(ByVal g As Graphics)

        ' Each detail row is framed to the full Detail height and shows the SPDetail1 line indexed
        ' by CurrentDetail.
        RamkaBase(g, 0, 0, 20, Sections(enSections.Detail), enWypelnienie.Mocne)

        Dim s = SPDetail1(CurrentDetail)
        Dim r As New Rectangle(23, 0, PageWidth - 23, 30)
        DrawString(g, s, Fonts(enStandardFont.Tekst8), StandardBrush, 23, 0)
    End Sub
    Protected Overrides Sub PrintSummary(ByVal g As Graphics)

        Dim i As Integer = 10

        RamkiGrupujace(g, 0, "Pouczenie", i, enRamkiIloscWierszy.Wiersze7, cols(4))

        RamkaPojedyncza(g, "Pracownik może w ciągu 7 dni od dnia otrzymania świadectwa pracy wystąpić do pracodawcy", cols(0), cols(4), i)
        RamkaAddWysokosc(i)
        RamkaPojedyncza(g, "z wnioskiem o sprostowanie tego świadectwa. W razie nieuwzględnienia wniosku pracownikowi", cols(0), cols(4), i)
        RamkaAddWysokosc(i)
        RamkaPojedyncza(g, "przysługuje, w ciągu 7 dni od dnia otrzymania zawiadomienia o odmowie sprostowania", cols(0), cols(4), i)
        RamkaAddWysokosc(i)
        RamkaPojedyncza(g, "świadectwa pracy, prawo wystąpienia z żądaniem sprostowania świadectwa pracy do Sądu Pracy w ", cols(0), cols(4), i)
        RamkaAddWysokosc(i)

        Dim r As New Rectangle(23, i, cols(4) - 23, 38)
        ' The labour-court name completes the last sentence of the notice and is wrapped into a
        ' 38-pixel box.
        DrawStringWrap(g, LogicKadry.SadPracyPracownika(PracID), Fonts(enStandardFont.Tekst8), StandardBrush, r)
        i += 38

        i += 40

        Podpisy(g, {"(data i podpis pracownika)"}, _
                 {"(pieczęć i podpis pracodawcy lub osoby działającej w jego imieniu)"}, i, 0, 0, 50)

    End Sub
    ''' <summary>
    ''' Pages are counted from the SPDetail1 lines, whatever count is passed in, so detail rows
    ''' match the array indexed in PrintDetail.
    ''' </summary>
    Protected Overrides Sub CalculatePages(ByVal DetailsCount As Integer)
        MyBase.CalculatePages(SPDetail1.Length)
    End Sub
End Class


Public Class prMenagerDokumentowNumeracja
    Inherits prHFBase

    Protected LogicKadry As New KadryLogic.Kadry()

    Dim _PracID As Long

    Sub New()
        OrientationPortrait = True
        DocumentName = "Akta osobowe - numeracja"
        ' Fixed mode with MaxPage 3 prints exactly three pages, parts A, B and C, and no title
        ' section.
        CalculatePagesMode = enCalculatePagesMode.Fixed
        Sections(enSections.Title) = 0
        MaxPage = 3
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()
        ' The parameter is converted implicitly to Long.
        _PracID = Parameters("pracid", "")

    End Sub

    Protected Overrides Sub PrintHeader(g As Graphics)
        Dim y = 0

        KadryFirmaShort(g, y, False)

        y += 5

    End Sub
    Protected Overrides Sub PrintDetail(ByVal g As Graphics)
        MyBase.PrintDetail(g)

        Dim y As Integer = 0
        Dim c() As Integer = New Integer() {0, 600, 680}

        Dim pp As New KadryLogic.Kadry.cPracownik(_PracID)

        ' Choose maps CurrentPage 1, 2, 3 to parts A, B, C.
        Title(g, {"Akta osobowe numeracja - część " & Choose(CurrentPage, "A", "B", "C"), _
                  "Dla: " & pp.Name}, y)
        y += 20

        ' The documents are fetched per page, with the page number selecting the part.
        Dim DT As DataTable = LogicKadry.MdAkta(_PracID, CurrentPage)
        ' The frame gets one row per document plus one more; each document shows its name in
        ' columns 0–600 and its number in 600–680.
        RamkiGrupujace(g, 0, "Dokumenty (Nazwa,numer)", y, CType(DT.Rows.Count + 1, enRamkiIloscWierszy), c(2))
        For Each R As DataRow In DT.Rows
            RamkaPojedyncza(g, CorrectNull(R(0), ""), c(0), c(1), y)
            RamkaPojedyncza(g, CorrectNull(R(1), ""), c(1), c(2), y)
            RamkaAddWysokosc(y)
        Next

    End Sub

End Class

Public Class prMenagerDokumentow
    Inherits prReportBase

    Protected LogicKadry As New KadryLogic.Kadry()

    Sub New()
        OrientationPortrait = False
        DocumentName = "Dokumenty"
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()

        ' ReportHeaders1 groups the second header row by ReportHeadersWidth: "Dokument" spans
        ' 300–750 over Nazwa and Stan, and "Daty" spans 750–980 over both date columns.
        ReportHeaders1 = {"Pracownik", "Dokument", "Daty"}
        ReportHeaders2 = {"Pracownik", "Nazwa", "Stan", "Wystawienia", "Ważności"}

        ReportAlignment = New System.Drawing.ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}
        ReportHeadersWidth = New Integer() {0, 300, 750, 980}

        ' Five data columns, matching the five entries in ReportHeaders2, ReportAlignment and
        ' ReportFmt.
        ReportColsWidth = New Integer() {0, 300, 525, 750, 850, 980}
        ReportFmt = New Print.enFmt() {enFmt.enString, enFmt.enString, enFmt.enString, enFmt.enDate, enFmt.enDate}

    End Sub


End Class
Public Class prMenagerDokumentowBrak
    Inherits prMenagerDokumentow

    Sub New()
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()

        ' The group id and its display name come from the parameters; the name only appears in the
        ' title.
        Dim gid As Long = Parameters("groupid", "")
        Dim gidname = Parameters("groupidname", "")

        ReportTitles = {"Menadżer dokumentów", "Pracownicy bez dokumentów, dla: " & gidname}

        ReportData = LogicKadry.MD_brakDokumentow(gid)

    End Sub
    Public Overrides Function RequiredParameters() As String()
        Return {"data"}
    End Function

End Class

Public Class prMenagerDokumentow2
    Inherits prReportBase

    Protected LogicKadry As New KadryLogic.Kadry()

    Sub New()
        OrientationPortrait = False
        DocumentName = "Dokumenty"
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()

        ' "Pracownik i dokument" spans 0–750 over the name columns, and "Daty" spans 750–980 over
        ' the two date columns.
        ReportHeaders1 = {"Pracownik i dokument", "Daty"}
        ReportHeaders2 = {"Pracownik", "Nazwa", "Wystawienia", "Ważności"}

        ReportAlignment = New System.Drawing.ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}
        ReportHeadersWidth = New Integer() {0, 750, 980}

        ReportColsWidth = New Integer() {0, 300, 750, 850, 980}
        ReportFmt = New Print.enFmt() {enFmt.enString, enFmt.enString, enFmt.enDate, enFmt.enDate}

    End Sub


End Class
Public Class prMenagerDokumentowWaznoscBrak
    Inherits prMenagerDokumentow2

    Sub New()
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()

        Dim gid As Long = Parameters("groupid", "")
        Dim gidname = Parameters("groupidname", "")
        ' The cutoff date passed to the query is taken directly from the "data" parameter.
        Dim przed As Date = CDate(Parameters("data", ""))

        ReportTitles = {"Menadżer dokumentów", "Pracownicy bez ważnych dokumentów, dla: " & gidname}

        ReportData = LogicKadry.MD_brakWaznychDokumentow(gid, przed)

    End Sub
    Public Overrides Function RequiredParameters() As String()
        Return {"data"}
    End Function

End Class
Public Class prMenagerDokumentowWaznoscBlisko
    Inherits prMenagerDokumentow2

    Sub New()
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()

        Dim gid As Long = Parameters("groupid", "")
        Dim gidname = Parameters("groupidname", "")
        Dim przed As Date = CDate(Parameters("datawaznosci", ""))
        Dim ile As Integer = Parameters("dataforward", "")

        ' The start date moves forward by dataforward months and then to the end of that month;
        ' day 15 of month 1 plus 2 months becomes day 31 of month 3.
        przed = przed.AddMonths(ile)
        przed = DateSerial(przed.Year, przed.Month, Date.DaysInMonth(przed.Year, przed.Month))
        ReportTitles = {"Menadżer dokumentów", "Pracownicy bez ważnych dokumentów, na " & CStr(przed) & ",  dla: " & gidname}

        ReportData = LogicKadry.MD_brakWaznychDokumentow(gid, przed)

    End Sub
    Public Overrides Function RequiredParameters() As String()
        Return {"datawaznosci"}
    End Function

End Class

Public Class prPracaWSzczegolnychWarunkachZgloszenie
    Inherits prHF_firma_Base
    Dim LogicKadry As New KadryLogic.Kadry()

    Sub New()
        DocumentName = "Praca w szczególnych warunkach/charakterze - zgłoszenie"
    End Sub
    Protected Overrides Sub PrintTitle(g As Graphics)
        MyBase.PrintTitle(g)

        Dim Headers() As String = { _
                "Praca w szczególnych warunkach/charakterze", _
                "zgłoszenie pracownika"}

        ' Blue rules mark the top and the bottom of the title section.
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, Headers, 10)
        g.DrawLine(Pens.DarkBlue, 0, Sections(enSections.Title), PageWidth, Sections(enSections.Title))

    End Sub

    Protected Overrides Sub PrintDetail(g As Graphics)

        MyBase.PrintDetail(g)
        Dim ZusID As Long = Parameters("currentid", "")
        ' The record is loaded by currentid; when none is found the detail section stays empty.
        Dim DR As DataRow = LogicKadry.ZusSzczegolneWarunki(ZusID)
        If DR Is Nothing Then Exit Sub

        Dim PracID As Long = DR("prac_id")
        Dim r As Rectangle
        Dim y As Integer = 20

        KadryPracownikDO(g, PracID, y, 0, "DANE OSOBY", False)

        y += 40

        Dim c() As Integer = {0, 150, 350, 500, 700}
        Dim cy As Integer = y

        RamkiGrupujace(g, 1, "Praca w szczególnych warunkach lub o szczególnym charakterze", y, enRamkiIloscWierszy.Wiersze5, c(4))

        ' Dates, code and description come straight from the record columns data_od, data_do, kod
        ' and opis.
        RamkaPodwojna(g, "Okres od", DR("data_od"), c(0), c(1), c(2), y)
        RamkaPodwojna(g, "Okres do", DR("data_do"), c(2), c(3), c(4), y)

        RamkaAddWysokosc(y)

        RamkaPodwojna(g, "Kod", DR("kod"), c(0), c(1), c(2), y)

        RamkaAddWysokosc(y)

        ' The description wraps inside a 577-pixel-wide, 38-pixel-high box from x 23 to 600.
        r = New Rectangle(23, y, 577, 38)
        DrawStringWrap(g, DR("opis"), Fonts(enStandardFont.Tekst8), Brushes.Black, r)

        y += 80
        Podpisy(g, "Podpis pracodawcy", _
                 "Potwierdzenie odbioru pracownika", y, 0, 0, 70)

    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return {"currentid"}
    End Function
End Class
