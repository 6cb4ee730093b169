' Prints an annex to an employment contract, or an agreement changing its terms, showing the
' original contract next to the new terms. Init loads the annex by currentid, then the contract it
' points to through DoUmowyID, and takes the employee from the annex; the print overrides read
' those three fields. The public Typ field, set before printing, picks the heading and the caption
' of the annex frame. Empty annex fields print as "Bez zmian" via CorrectBezZmian, so only changed
' terms show their own text.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Lanlerix.Kadry.Wydruki.Print

Public Class prKadryUmowaoPraceAneks
    Inherits prHFBase
    ''' <summary>
    ''' Selects between the two document variants. Only the title and one frame caption differ
    ''' between them.
    ''' </summary>
    Public Enum enTyp
        Aneks
        PorozumienieZmieniajace
    End Enum

    Protected LogicKadry As New Logic.Kadry
    ''' <summary>
    ''' Defaults to Aneks; callers switch it before printing to get the agreement variant.
    ''' </summary>
    Public Typ As enTyp = enTyp.Aneks

    ''' <summary>
    ''' The annex is itself a contract record. DataUmowy is printed as its signing date, and
    ''' DataZatrudnienia as the date the terms change.
    ''' </summary>
    Private Aneks As Logic.Kadry.structUmowaoPrace
    ''' <summary>
    ''' The base contract the annex refers to; only its date and its type-with-period are printed.
    ''' </summary>
    Private Umowa As Logic.Kadry.structUmowaoPrace
    Private PracID As Long

    '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub New()
        ' The Title section is 110 here, against 70 for the contract printout; the agreement
        ' variant uses a two-line heading.
        Me(enSections.Title) = 110
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Overrides Function RequiredParameters() As String()
        ' Only currentid is needed, because the employee is taken from the annex itself.
        Return New String() {"currentid"}
    End Function
    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Overrides Sub Init()
        Dim AneksID As Long = Parameters("currentid", 0)

        Aneks = LogicKadry.UmowaGet(AneksID)
        ' The original contract is found through the annex's DoUmowyID link.
        Umowa = LogicKadry.UmowaGet(Aneks.DoUmowyID)
        PracID = Aneks.PracID

        'Nazwa dokumentu
        Dim Prac As New Logic.Kadry.cPracownik(PracID)
        Dim Firma As New Logic.Firma(False)
        ' Same naming pattern as the contract printout, with an annex suffix.
        DocumentName = Prac.Name_File & "_" & Firma.NazwaSkrocona_File & "_Aneks_porozumienie"
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Protected Overrides Sub PrintHeader(ByVal g As Graphics)
        Dim Firma As New Logic.Firma(False)
        ' The header date comes from the annex, not from the base contract.
        Dim Data As String = Firma.Miasto & ", " & Aneks.DataUmowy

        DrawString(g, Data, Fonts(enStandardFont.Tekst10), Brushes.Black, PageWidth, 0, HorizontalAlignment.Right)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Protected Overrides Sub PrintFooter(ByVal g As Graphics)
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Protected Overrides Sub PrintTitle(ByVal g As Graphics)
        MyBase.PrintTitle(g)
        Dim PosY As Integer = 0

        'Logo firmy
        FirmaPieczecShort(g, PosY)

        PosY += 5
        ' Typ picks a single-line annex heading or a two-line agreement heading.
        Select Case Typ
            Case enTyp.Aneks
                Title(g, "ANEKS DO UMOWY O PRACĘ", PosY)
            Case enTyp.PorozumienieZmieniajace
                Title(g, New String() {"POROZUMIENIE  ZMIENIAJĄCE", "warunki umowy o pracę"}, PosY)
        End Select

    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Protected Overrides Sub PrintDetail(ByVal g As Graphics)
        MyBase.PrintDetail(g)

        Dim PosY As Integer = 0


        'Dane firmy i pracownika
        KadryFirma(g, PosY, 0, "Zawartej pomiędzy pracodawcą:")
        PosY += 5
        KadryPracownik(g, PracID, PosY, 0, "a pracownikiem:")

        'Dane aneksu
        PosY += 20
        ' Column edges: labels span 0–170 and values run to 680, the full frame width.
        Dim ColX() As Integer = New Integer() {0, 170, 300, 470, 680}

        RamkiGrupujace(g, 1, "Dane umowy", PosY, enRamkiIloscWierszy.Wiersze3, ColX(4))
        RamkaPodwojna(g, "Zawarta w dniu", fmtDate(Umowa.DataUmowy), ColX(0), ColX(1), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)
        ' RodzajWithDatyString puts the contract type and period in one row.
        RamkaPodwojna(g, "Rodzaj", Umowa.RodzajWithDatyString, ColX(0), ColX(1), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)

        PosY += 5
        ' Only the caption of frame 2 depends on Typ; its rows are the same for both variants.
        Select Case Typ
            Case enTyp.Aneks
                RamkiGrupujace(g, 2, "Dane aneksu", PosY, enRamkiIloscWierszy.Wiersze3, ColX(4))
            Case enTyp.PorozumienieZmieniajace
                RamkiGrupujace(g, 2, "Dane porozumienia", PosY, enRamkiIloscWierszy.Wiersze3, ColX(4))
        End Select
        RamkaPodwojna(g, "Zawarty w dniu:", fmtDate(Aneks.DataUmowy), ColX(0), ColX(1), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)
        RamkaPodwojna(g, "Data zmiany warunków:", fmtDate(Aneks.DataZatrudnienia), ColX(0), ColX(1), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)

        'Strony zgodnie ustalają nowe warunki
        PosY += 5
        ' Frame 3 is given 26 rows, and the 228-high salary block takes most of that space.
        RamkiGrupujace(g, 3, "Strony zgodnie ustalają następujące nowe warunki", PosY, 26, ColX(4))
        RamkaPojedyncza(g, "Rodzaj umówionej pracy:", ColX(0), ColX(1), PosY, enWypelnienie.Lekkie)
        RamkaAddWysokosc(PosY)

        Dim r As Rectangle
        r = New Rectangle(23, PosY, ColX(4), 38)
        ' Each new-term field passes through CorrectBezZmian, so an empty field prints as "Bez
        ' zmian".
        DrawStringWrap(g, CorrectBezZmian(Aneks.RodzajPracy), Fonts(enStandardFont.Tekst8B), StandardBrush, r, 0, -1)
        PosY += 38

        RamkaPodwojna(g, "Miejsce wykonywania pracy:", CorrectBezZmian(Aneks.MiejscePracy), ColX(0), ColX(1), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)
        RamkaPodwojna(g, "Wymiar czasu pracy:", CorrectBezZmian(Aneks.WymiarEtatu), ColX(0), ColX(1), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)

        RamkaPojedyncza(g, "Wynagrodzenie:", ColX(0), ColX(1), PosY, enWypelnienie.Lekkie)
        RamkaAddWysokosc(PosY)

        ' The salary block is 228 high here, compared with 76 on the contract printout.
        r = New Rectangle(23, PosY, ColX(4), 228)
        DrawStringWrap(g, CorrectBezZmian(Aneks.Wynagrodzenie), Fonts(enStandardFont.Tekst8B), StandardBrush, r, 0, -1)
        PosY += 228

        RamkaPojedyncza(g, "Inne warunki zatrudnienia:", ColX(0), ColX(1), PosY, enWypelnienie.Lekkie)
        RamkaAddWysokosc(PosY)
        r = New Rectangle(23, PosY, ColX(4), 95)
        DrawStringWrap(g, CorrectBezZmian(Aneks.InneWarunki), Fonts(enStandardFont.Tekst8B), StandardBrush, r, 0, -1)
        PosY += 95

        RamkaPodwojna(g, "Godzin dodatku:", CorrectBezZmian(Aneks.GodzinDodatku), ColX(0), ColX(1), ColX(4), PosY, HorizontalAlignment.Left)
        RamkaAddWysokosc(PosY)

        'Oświadczenie
        PosY += 5
        RamkiGrupujace(g, 4, "Oświadczenie pracownika", PosY, enRamkiIloscWierszy.Wiersze2, ColX(4))
        ' The declaration is a single full-width cell with no fill, in place of the template file
        ' the contract printout can load.
        RamkaPojedyncza(g, "Oświadczam, że egzemplarz niniejszego dokumentu otrzymałem(am)", ColX(0), ColX(4), PosY, enWypelnienie.Brak)

        'Podpisy
        PosY += 50
        ' The employee signs on the left and the employer on the right, each with a one-line
        ' caption.
        Podpisy(g, New String() {"(data i podpis pracownika)"}, New String() {"(data i podpis pracodawcy)"}, PosY, 0, 0, 50)

    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Function CorrectBezZmian(ByVal Tekst As String) As String
        ' An empty string becomes "Bez zmian". In VB, Nothing compares equal to "", so a Nothing
        ' value is replaced as well.
        If Tekst = "" Then Tekst = "Bez zmian"
        Return Tekst
    End Function
End Class
