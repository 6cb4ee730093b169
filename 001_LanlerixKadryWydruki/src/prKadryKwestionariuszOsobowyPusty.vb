' Draws a two-page personnel questionnaire, either as a blank form or filled with one worker's
' data. The worker is identified by the "pracid" parameter. The Empty flag picks the mode: every
' read from the worker object, the contact-person row or the lists sits behind an Empty = False
' check. In blank mode the value slots stay Nothing and the tables get empty string grids.
' PrintDetail branches on CurrentPage. Page 1 holds sections 1–7 and page 2 holds sections 8–9 and
' the signatures. Within a page, the local C1 is the vertical position handed to each drawing
' call.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common

Public Class prKadryKwestionariuszOsobowyPusty
    Inherits prHFBase


    ''' <summary>
    ''' True prints a blank form. The derived filled form sets this to False in its constructor, so
    ''' C is built and the data lookups run only there.
    ''' </summary>
    Protected Empty As Boolean = True
    ''' <summary>
    ''' Source of the contact-person row and the employment and family tables used in PrintDetail.
    ''' </summary>
    Protected LogicKadry As New Logic.Kadry

    Sub New()
        DocumentName = "Kwestionariusz osobowy"
        ' Title band height of 50. PrintTitle draws its lower rule at 50 - 10 = 40.
        Me(Print.enSections.Title) = 50
        ' The fixed page count of 2 matches the two CurrentPage branches in PrintDetail.
        CalculatePagesMode = Print.enCalculatePagesMode.Fixed
        MaxPage = 2
    End Sub


    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        ' The top rule is at y 0, the title text at offset 10 and the bottom rule at Title height
        ' minus 10, so all three move together if the title height changes.
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, "KWESTIONARIUSZ OSOBOWY", 10)
        g.DrawLine(Pens.DarkBlue, 0, Me(Print.enSections.Title) - 10, PageWidth, Me(Print.enSections.Title) - 10)
    End Sub


    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        ' There are 13 scratch slots (0..12), reused by every section. Most sections fill 0..10,
        ' and only the contact-person section reaches slots 11 and 12.
        Dim x(12) As String
        Dim PracId As Long
        Dim C As Logic.Kadry.cPracownik = Nothing


        If Empty = False Then PracId = Parameters("pracid", "")
        C = Nothing
        ' C stays Nothing in blank mode, so any new read from C must stay inside an Empty = False
        ' block.
        If Empty = False Then C = New Logic.Kadry.cPracownik(PracId)

        Dim SzerokoscDrugiejRamki As Integer = 700

        ' These are column edges for a two-pair row. The left pair uses 0, 140 and 350 as label
        ' start, value start and end. The right pair uses 350, 490 and 700. Passing R(0), R(1),
        ' R(4) instead gives one full-width value.
        Dim R() As Integer = {0, 140, 350, 490, SzerokoscDrugiejRamki}

        Dim C1, C11 As Integer
        Dim L() As String
        Dim O As Integer

        ' C1 is a local of this method, so each page starts laying out from 0.
        If CurrentPage = 1 Then

            If Empty = False Then
                x(0) = C.Imiona
                x(1) = C.Nazwisko
                x(2) = C("nazwiskopan", "")
                x(3) = C("imieojca", "")
                x(4) = C("imiematki", "")
                x(5) = C("nazwpanmatki", "")
                x(6) = C("dataurodz", "")
                x(7) = C("miejsceurodz", "")
                x(8) = C("obywatelstwo", "")
                x(9) = C.PESEL
                x(10) = C.NIP
            End If
            ' In every section on page 1, the row count passed here is one more than the number of
            ' RamkaAddWysokosc steps that follow. Here that is 7 for 6 rows.
            RamkiGrupujace(g, 1, "DANE IDENTYFIKACYJNE", C1, Print.enRamkiIloscWierszy.Wiersze7, R(4))
            RamkaPodwojna(g, "Imiona", x(0), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Nazwisko", x(1), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Nazwisko rodowe", x(2), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Imię ojca", x(3), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Imię matki", x(4), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Nazwisko rodowe matki", x(5), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Data urodzenia", x(6), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Miejsce urodzenia", x(7), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Obywatelstwo", x(8), R(0), R(1), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "PESEL", x(9), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "NIP", x(10), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)


            ' Overwrites the slots used for the identification data. In blank mode nothing is
            ' written, and the Nothing values print as empty boxes.
            If Empty = False Then
                x(0) = C("wojewodztwo", "")
                x(1) = C("gminadzielnica", "")
                x(2) = C("powiat", "")
                x(3) = C("miasto", "")
                x(4) = C("kod", "")
                x(5) = C("poczta", "")
                x(6) = C("ulica", "")
                x(7) = C("nrdomu", "")
                x(8) = C("nrmieszkania", "")
                x(9) = C("telefon1", "")
                x(10) = C("telefon2", "")
            End If

            ' The 5-unit gap separates one grouped section from the next.
            C1 += 5
            RamkiGrupujace(g, 2, "MIEJSCE ZAMELDOWANIA", C1, Print.enRamkiIloscWierszy.Wiersze6, R(4))
            RamkaPodwojna(g, "Województwo", x(0), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Gmina", x(1), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Powiat", x(2), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Miasto", x(3), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Kod pocztowy", x(4), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Poczta", x(5), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Ulica", x(6), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            ' Splits the right half into two narrower pairs: 350–490 with the value at 420, and
            ' 490–700 with the value at 600.
            RamkaPodwojna(g, "Nr domu", x(7), R(2), 420, R(3), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Nr lokalu", x(8), R(3), 600, R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Telefon", x(9), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Fax", x(10), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)


            If Empty = False Then
                ' Turns the stored education id into its text through the "wyksztalcenie"
                ' dictionary, rather than printing the raw id.
                Dim D As New Logic.Dictionary("wyksztalcenie")
                x(0) = C("szk_nazwa", "")
                x(1) = D.Item(C("szk_wyksztalcenie_id", ""))
                x(2) = C("szk_tytul", "")
                x(3) = C("szk_zawodwyucz", "")
                x(4) = C("szk_zawodwyk", "")
                x(5) = C("szk_specwyucz", "")
                x(6) = C("szk_specwyk", "")
                x(7) = C("szk_okres", "")
            End If
            C1 += 5
            RamkiGrupujace(g, 3, "WYKSZTAŁCENIE", C1, Print.enRamkiIloscWierszy.Wiersze6, R(4))
            RamkaPodwojna(g, "Szkoła", x(0), R(0), R(1), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Wykształcenie", x(1), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Tytuł naukowy", x(2), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Zawód wyuczony", x(3), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Zawód wykonywany", x(4), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Specjalność wyuczona", x(5), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            ' The value start moves from 490 to 510 to give this longer label more room.
            RamkaPodwojna(g, "Specjalność wykonywana", x(6), R(2), R(3) + 20, R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            ' R(2) is used as the split here, so the label takes 0–350 and the value takes
            ' 350–700.
            RamkaPodwojna(g, "Staż do urlopu", x(7), R(0), R(2), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)


            C1 += 5

            If Empty = False Then
                x(0) = C("szk_kursy", "")
                x(1) = C("szk_uprawnienia", "")
            End If
            RamkiGrupujace(g, 4, "WYKSZTAŁCENIE UZUPEŁNIAJĄCE", C1, Print.enRamkiIloscWierszy.Wiersze3, R(4))
            RamkaPodwojna(g, "Kursy", x(0), R(0), R(1), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Uprawnienia", x(1), R(0), R(1), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)


            C1 += 5

            If Empty = False Then
                x(0) = C("woj_stosunek", "")
                x(1) = C("woj_stopien", "")
                x(2) = C("woj_nrspec", "")
                x(3) = C("woj_przynalezn", "")
                x(4) = C("woj_nrksiaz", "")
                x(5) = C("woj_przydzial", "")
            End If
            RamkiGrupujace(g, 5, "SŁUŻBA WOJSKOWA", C1, Print.enRamkiIloscWierszy.Wiersze4, R(4))
            RamkaPodwojna(g, "Stosunek do obow.obr.", x(0), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Stopień wojskowy", x(1), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Numer specjalności", x(2), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Przynależność do WKU", x(3), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Nr książeczki woj.", x(4), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Przydział mobilizacyjny", x(5), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)

            C1 += 5

            If Empty = False Then
                ' When no contact person is found, the used slots are cleared explicitly. Without
                ' that, slots 0–5 would still show the military-service values written just
                ' before.
                Dim D As DataRow = LogicKadry.OsobaDoPowiadomieniaRow(PracId)
                If D Is Nothing Then
                    x(0) = "" 'nazwisko
                    x(1) = "" 'imie1
                    x(3) = "" 'gmina
                    x(5) = "" 'miasto
                    x(6) = "" 'kod
                    x(7) = ""
                    x(8) = "" 'ulica
                    x(9) = "" 'nrdomu
                    x(10) = "" 'nrmieszkania
                    x(11) = "" 'telefon1
                    x(12) = "" 'telefon2
                Else
                    ' Each column goes through ADONET.CorrectNull with "" as the fallback, so
                    ' empty database fields print as blank.
                    x(0) = ADONET.CorrectNull(D("nazwisko"), "")
                    x(1) = ADONET.CorrectNull(D("imie1"), "")
                    x(3) = ADONET.CorrectNull(D("gminadzielnica"), "")
                    x(5) = ADONET.CorrectNull(D("miasto"), "")
                    x(6) = ADONET.CorrectNull(D("kod"), "")
                    x(8) = ADONET.CorrectNull(D("ulica"), "")
                    x(9) = ADONET.CorrectNull(D("nrdomu"), "")
                    x(10) = ADONET.CorrectNull(D("nrmieszkania"), "")
                    x(11) = ADONET.CorrectNull(D("telefon1"), "")
                    x(12) = ADONET.CorrectNull(D("telefon2"), "")

                End If
            End If
            RamkiGrupujace(g, 6, "OSOBA KTÓRĄ NALEŻY ZAWIADOMIĆ W RAZIE WYPADKU", C1, Print.enRamkiIloscWierszy.Wiersze6, R(4))
            ' The slot order is swapped against the fetch: x(1) holds the first name and x(0) the
            ' surname.
            RamkaPodwojna(g, "Imiona", x(1), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Nazwisko", x(0), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Gmina", x(3), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Kod pocztowy", x(6), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Miasto", x(5), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Ulica", x(8), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Nr domu", x(9), R(2), 420, R(3), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Nr lokalu", x(10), R(3), 600, R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)
            RamkaPodwojna(g, "Telefon", x(11), R(0), R(1), R(2), C1, HorizontalAlignment.Left)
            RamkaPodwojna(g, "Fax", x(12), R(2), R(3), R(4), C1, HorizontalAlignment.Left)
            RamkaAddWysokosc(C1)


            'HISTORIA ZATRUDNIENIA
            C1 += 5
            ' Remembers where the table starts, so RamkaGrupujacaLewa can draw the numbered left
            ' strip (7) from this point downward.
            C11 = C1
            RamkaGrupujacaGorna(g, "PRZEBIEG DOTYCHCZASOWEGO ZATRUDNIENIA", C1, SzerokoscDrugiejRamki, HorizontalAlignment.Left)
            O = 0
            L = New String() {"Data od", "Data do", "Nazwa zakładu", "Stanowisko", "Adres"}
            ' R is redefined as six edges for five table columns: 0–75, 75–150, 150–400, 400–500
            ' and 500–700.
            R = {0, 75, 150, 400, 500, SzerokoscDrugiejRamki}

            If Empty = False Then
                Dim D As DataTable = LogicKadry.HistoriaZatrudnieniaList(PracId, 2)
                RamkaTabela(g, L, R, Nothing, D, 23, C1, Fonts(Print.enStandardFont.Tekst6))
                ' O counts the data rows plus one for the header. For example, 3 jobs give O = 4,
                ' so the left strip is 4 * 19 = 76 high.
                O = D.Rows.Count + 1
            Else
                ' The blank form gets a 20 x 5 grid of empty strings. With O = 20, the strip is
                ' 380 high.
                Dim D(19, 4) As String
                RamkaTabela(g, L, R, Nothing, D, 23, C1)
                O = 20
            End If
            RamkaGrupujacaLewa(g, 7, C11, O * 19)

        ElseIf CurrentPage = 2 Then

            ' C1 is local and starts at 0 on this page, so the family table begins 5 below the top
            ' of the detail area.
            O = 0
            C1 += 5
            C11 = C1
            RamkaGrupujacaGorna(g, "STAN RODZINNY", C1, SzerokoscDrugiejRamki, HorizontalAlignment.Left)
            O = 0
            L = New String() {"Pokrewieństwo", "Imię i nazwisko", "Data urodzenia", "Pesel", "NIP"}
            ' From here R(4) is 500, not 700.
            R = {0, 100, 300, 400, 500, SzerokoscDrugiejRamki}
            If Empty = False Then
                Dim D As DataTable = LogicKadry.RodzinaList(PracId, 0)
                RamkaTabela(g, L, R, Nothing, D, 23, C1, Fonts(Print.enStandardFont.Tekst6))
                ' As on page 1, O is the row count plus the header row, and it sets the height of
                ' strip 8 as O * 19.
                O = D.Rows.Count + 1
            Else
                ' The blank version has 10 empty family rows, giving a strip of 10 * 19 = 190.
                Dim D(9, 4) As String
                RamkaTabela(g, L, R, Nothing, D, 23, C1)
                O = 10
            End If
            RamkaGrupujacaLewa(g, 8, C11, O * 19)

            C1 += 5

            'OSWIADCZENIE 
            x(0) = "Oświadczam, że dane zawarte w pkt. 1 i 2 są zgodne z dowodem osobistym "
            ' Exactly one of these two lines appends the ending. It is either the worker's
            ' document number and issuer or two 15-dot blanks to fill in by hand.
            If Empty = False Then x(0) &= C("doknumer", "") & " wydanym przez " & C("dowodwydany", "")
            If Empty = True Then x(0) &= StrDup(15, ".") & " wydanym przez " & StrDup(15, ".")

            RamkiGrupujace(g, 9, "OŚWIADCZENIE", C1, Print.enRamkiIloscWierszy.Wiersze3, SzerokoscDrugiejRamki)
            ' The wrap width is 700 - 0 = 700, the full frame width, because R(0) is still 0 after
            ' the page-2 redefinition.
            RamkaWrapString(g, x(0), SzerokoscDrugiejRamki - R(0), C1, 2, Print.enWypelnienie.Lekkie)
            RamkaAddWysokosc(C1)

            'PODPISY
            C1 += 30
            ' The signature block for place, date and the applicant's signature goes 30 units
            ' below the declaration.
            Podpisy(g, "miejscowość i data", "podpis osoby składającej kwestionariusz", C1, 0, 0, 50)


        End If


    End Sub


End Class
