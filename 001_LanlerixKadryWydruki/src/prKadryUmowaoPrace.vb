' Prints a one-page employment contract (umowa o pracę) for one employee on the prHFBase page
' layout. Init must run first: it resolves the employee and the contract from the parameters into
' PracID, UmowaID and Umowa, and sets the file name. The header and detail overrides then only
' read those fields. PrintHeader puts the company city and contract date at the top right, and
' PrintTitle draws the company stamp and the heading. PrintDetail stacks framed sections from top
' to bottom by advancing a single PosY cursor, and can add an employee declaration loaded from a
' text template before the signature block.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Text
Imports System.Windows.Forms
Imports Lanlerix.Kadry.Wydruki.Print
'*************************************************************************************************************************************************************************************
Public Class prKadryUmowaoPrace
    Inherits prHFBase
    ''' <summary>
    ''' Data access for contracts, employees and the template folder. Init uses it, and so does the
    ''' optional declaration in PrintDetail.
    ''' </summary>
    Protected LogicKadry As New Logic.Kadry
    Private PracID As Long
    Private UmowaID As Long
    ''' <summary>
    ''' Contract record loaded by Init and read by the header and detail printing.
    ''' </summary>
    Private Umowa As Logic.Kadry.structUmowaoPrace
    '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub New()
        ' Sets the base class's Title section entry to 70 before any printing.
        Me(enSections.Title) = 70

        ' The page count is fixed at one, so the whole contract is laid out to fit a single page.
        CalculatePagesMode = enCalculatePagesMode.Fixed
        MaxPage = 1
        ' Margins are left 80, right 40, top 40 and bottom 80, in hundredths of an inch.
        Me.Margins = New Printing.Margins(80, 40, 40, 80)
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Overrides Function RequiredParameters() As String()
        ' Only pracid is demanded; currentid is optional and falls back to 0 in Init.
        Return New String() {"pracid"}
    End Function
    '-------------------------------------------------------------------------------------------------------------
    Public Overrides Sub Init()
        'Dane
        PracID = Parameters("pracid", "")
        ' A value of 0 means no specific contract was selected.
        UmowaID = Parameters("currentid", 0)

        'Dla nowych deklaracji
        If UmowaID = 0 Then
            ' With no contract id, the employee's current contract is taken and its ID is stored,
            ' so UmowaID matches the record printed.
            Umowa = LogicKadry.UmowaAktualna(PracID)
            UmowaID = Umowa.ID
        Else
            ' An explicit id loads that contract directly; PracID plays no part in this lookup.
            Umowa = LogicKadry.UmowaGet(UmowaID)
        End If


        'Nazwa dokumentu
        Dim Prac As New Logic.Kadry.cPracownik(PracID)
        Dim Firma As New Logic.Firma(False)
        ' The file name joins the employee name, the company short name and a fixed suffix with
        ' underscores.
        DocumentName = Prac.Name_File & "_" & Firma.NazwaSkrocona_File & "_Umowa o pracę"
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Protected Overrides Sub PrintHeader(ByVal g As Graphics)
        Dim Firma As New Logic.Firma(False)
        ' The date line reads "city, contract date" and is right-aligned against PageWidth at the
        ' top of the header.
        Dim Data As String = Firma.Miasto & ", " & Umowa.DataUmowy

        DrawString(g, Data, Fonts(enStandardFont.Tekst10), Brushes.Black, PageWidth, 0, HorizontalAlignment.Right)
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Protected Overrides Sub PrintFooter(ByVal g As Graphics)
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Protected Overrides Sub PrintTitle(ByVal g As Graphics)
        MyBase.PrintTitle(g)
        Dim PosY As Integer = 0

        'Logo firmy
        FirmaPieczecShort(g, PosY)

        PosY += 5
        ' The heading is placed after a 5-unit gap following the company stamp.
        Title(g, "UMOWA O PRACĘ", PosY)
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Protected Overrides Sub PrintDetail(ByVal g As Graphics)
        ' Column edges: labels span 0–170 and values run to 680, the full frame width. The first
        ' row instead splits into two label/value pairs, at 0–170–300 and 300–470–680.
        Dim ColX() As Integer = New Integer() {0, 170, 300, 470, 680}
        Dim PosY As Integer = 0
        Dim r As Rectangle


        'Dane firmy i pracownika
        KadryFirma(g, PosY, 0, "Zawarta pomiędzy pracodawcą:")
        PosY += 5
        KadryPracownik(g, PracID, PosY, 0, "a pracownikiem:")

        'Dane umowy
        PosY += 10
        ' Frame 1 groups the date, type and period rows. RamkaAddWysokosc after each row moves
        ' PosY down by one row height.
        RamkiGrupujace(g, 1, "Dane umowy", PosY, enRamkiIloscWierszy.Wiersze4, ColX(4))
        RamkaPodwojna(g, "Zawarta w dniu", fmtDate(Umowa.DataUmowy), ColX(0), ColX(1), ColX(2), PosY, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Dzień rozpoczęcia pracy", fmtDate(Umowa.DataZatrudnienia), ColX(2), ColX(3), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)
        ' The contract type prints as the fixed phrase "Umowa o pracę na " followed by RodzajName.
        RamkaPodwojna(g, "Rodzaj", "Umowa o pracę na " & Umowa.RodzajName, ColX(0), ColX(1), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)
        RamkaPodwojna(g, "Okres", Umowa.DatyString, ColX(0), ColX(1), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)

        'Strony ustalają następujące warunki zatrudnienia
        PosY += 5
        RamkiGrupujace(g, 2, "Strony ustalają następujące warunki zatrudnienia", PosY, enRamkiIloscWierszy.Wiersze19, ColX(4))
        RamkaPojedyncza(g, "Rodzaj umówionej pracy:", ColX(0), ColX(1), PosY, enWypelnienie.Lekkie)
        RamkaAddWysokosc(PosY)
        ' Free-text fields get a wrapped block at X 23, 680 wide and 38 high. PosY advances by the
        ' same height, so the next row starts below the block.
        r = New Rectangle(23, PosY, ColX(4), 38)
        DrawStringWrap(g, Umowa.RodzajPracy, Fonts(enStandardFont.Tekst8B), StandardBrush, r, 0, -1)
        PosY += 38

        RamkaPodwojna(g, "Miejsce wykonywania pracy:", Umowa.MiejscePracy, ColX(0), ColX(1), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)
        RamkaPodwojna(g, "Wymiar czasu pracy:", Umowa.WymiarEtatu, ColX(0), ColX(1), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)

        RamkaPojedyncza(g, "Wynagrodzenie:", ColX(0), ColX(1), PosY, enWypelnienie.Lekkie)
        RamkaAddWysokosc(PosY)
        ' The salary block is 76 high, twice the height of the work-type block.
        r = New Rectangle(23, PosY, ColX(4), 76)
        DrawStringWrap(g, Umowa.Wynagrodzenie, Fonts(enStandardFont.Tekst8B), StandardBrush, r, 0, -1)
        PosY += 76

        RamkaPojedyncza(g, "Inne warunki zatrudnienia:", ColX(0), ColX(1), PosY, enWypelnienie.Lekkie)
        RamkaAddWysokosc(PosY)
        r = New Rectangle(23, PosY, ColX(4), 95)
        DrawStringWrap(g, Umowa.InneWarunki, Fonts(enStandardFont.Tekst8B), StandardBrush, r, 0, -1)
        PosY += 95

        ' The overtime-hours row is followed by a small grey note that explains the term.
        RamkaPodwojna(g, "Godzin dodatku:", Umowa.GodzinDodatku, ColX(0), ColX(1), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)
        DrawString(g, "(dopuszczalna liczba godzin pracy ponad określony w umowie wymiar czasu pracy, których przekroczenie uprawnia pracownika,", Fonts(enStandardFont.Tekst6), Brushes.Gray, 23, PosY, HorizontalAlignment.Left)
        DrawString(g, "oprócz normalnego wynagrodzenia, do dodatku do wynagrodzenia, o którym mowa w art. 151(1) § 1 Kodeksu pracy)", Fonts(enStandardFont.Tekst6), Brushes.Gray, 23, PosY, HorizontalAlignment.Left)

        'Inne postanowienia szczegółowe
        PosY += 5
        RamkiGrupujace(g, 3, "Inne postanowienia szczegółowe", PosY, enRamkiIloscWierszy.Wiersze6, ColX(4))

        ' Frame 3 holds only the wrapped Postanowienia text, in a 95-high block.
        r = New Rectangle(23, PosY, ColX(4), 95)
        DrawStringWrap(g, Umowa.Postanowienia, Fonts(enStandardFont.Tekst8B), StandardBrush, r, 0, -1)
        PosY += 95

        'Oświadczenie pracownika
        If Parameters("oswiadczenie", "") Then
            Dim Tekst As String
            Dim TekstTab() As String
            Dim Line As String

            'pobranie pliku
            Dim Stream As IO.TextReader
            ' The template is read from DocTemplatePath with the Windows-1250 code page, so Polish
            ' characters decode as stored.
            Stream = New IO.StreamReader(LogicKadry.DocTemplatePath & "umowaopraceoswiadczenie.txt", System.Text.Encoding.GetEncoding("windows-1250"))
            Tekst = Stream.ReadToEnd
            Stream.Close()

            'rozbicie
            TekstTab = Tekst.Split(vbCr)
            Tekst = ""

            'wypisanie
            PosY += 5
            ' The frame's row count is the line count plus one; for example, a three-line template
            ' gives a four-row frame.
            RamkiGrupujace(g, 4, "Oświadczenie pracownika", PosY, TekstTab.Length + 1, ColX(4))
            For Each Line In TekstTab
                DrawString(g, Line, Fonts(enStandardFont.Tekst8), 23, PosY, HorizontalAlignment.Left)
                PosY -= 8
            Next
        End If

        'Podpisy
        PosY += 50
        ' The signature captions sit 50 units below the last section, and the employer caption
        ' spans two lines.
        Podpisy(g, New String() {"(data i podpis pracownika)"}, New String() {"(podpis pracodawcy lub osoby reprezentującej pracodawcę", "albo osoby upoważnionej do składania oświadczeń w imieniu pracodawcy)"}, PosY, 0, 0, 50)
    End Sub
End Class
