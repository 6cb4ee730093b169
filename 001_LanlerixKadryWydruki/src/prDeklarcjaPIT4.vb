''' <summary>
''' Prints a two-page monthly withholding-tax declaration form by overriding the page hooks of
''' prDeklaracje and drawing each section onto a Graphics surface from the top down. PageInit fills
''' the shared cols boundaries, which Dek_C and Dek_C1 later read, so it has to run before either
''' page is drawn. Each section routine takes Y by reference, draws at Y and advances it by its own
''' height, so the caller's call order fixes the vertical layout. Field numbers are chained by hand
''' between sections. DeklaracjaWersja picks version-specific headers, value settings and legal
''' text.
''' </summary>
Public Class prDeklarcjaPIT4
    Inherits prDeklaracje

    ''' <summary>
    ''' Five column boundaries for the tables in sections C and C1: description, count, sum and
    ''' advance columns, with the last boundary at the page's right edge.
    ''' </summary>
    Dim cols(4) As Integer
    ''' <summary>
    ''' Recomputed on every page init so the widths follow the current Scale and PageWidth. With
    ''' cols(0)=0 the description column spans Scale(100), the count column Scale(18) and the sum
    ''' column Scale(28), and the advance column takes whatever width is left.
    ''' </summary>
    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        MyBase.PageInit(g)

        cols(0) = 0
        cols(1) = cols(0) + Scale(100)
        cols(2) = cols(1) + Scale(18)
        cols(3) = cols(2) + Scale(28)
        cols(4) = PageWidth
    End Sub
    ''' <summary>
    ''' Draws the itemised table: a title strip, a two-line column header, a letter row, eight
    ''' income rows of three numbered fields each, and a total box. For StartNumer 19 the rows use
    ''' fields 19 to 42 and the total is field 43. Dek_C1 on page two starts at 44, so changing the
    ''' row count means changing that hand-coded start.
    ''' </summary>
    Private Sub Dek_C(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer)


        Dim v As Integer
        Dim Header As String()
        Dim D As Integer()
        Dim c As Integer
        Dim n As Integer

        ' Kept so the fills and the outer frame can span from the section's top to the final Y
        ' after all rows are added.
        Dim firstY As Integer = Y
        ' Height of the title strip, which holds the section heading and the small note drawn 20
        ' units lower.
        c = 35


        ' The light fill covers the title strip, the column header and the letter row: 35 + 25 +
        ' 10 = 70 units.
        If Not Me.WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, firstY, PageWidth, (c + 25 + 10))
        End If
        DekDrawString(G, Litera + ". OBLICZENIE POBRANEGO PODATKU", DekFontNaglowekB, 2, Y + 0)
        ' The field range in the note is computed from StartNumer, so with 19 it reads 22 to 49.
        DrawString(G, "Pozycję " + CType(StartNumer + 3, String) + "-" + CType(StartNumer + 30, String) + " wypełniają wyłącznie płatnicy, o których mowa w art.38 ust.1 ustwy", Fonts(enStandardFont.Tekst6), 10, Y + 20)
        Y += c
        v = 25
        DekTabLine(G, Y, v, cols)
        Header = New String() {"Źródła przychodów", "Liczba", "Suma wypłat 2)", "Należne zaliczki 3)"}
        DekTabHeader(G, Y, cols, Header, DekFont)
        Header = New String() {"", "podatników", "", ""}
        DekTabHeader(G, Y + 10, cols, Header, DekFont)
        ' Only version 17 adds a third header line with currency units under the sum and advance
        ' columns. Version 16 and any other version draw only the two lines above.
        Select Case DeklaracjaWersja
            Case 16
            Case 17
                Header = New String() {"", "", StrDup(25, " ") + "zł,  gr", StrDup(35, " ") + "zł"}
                DekTabHeader(G, Y + 15, cols, Header, Fonts(enStandardFont.Tekst6))
        End Select
        Y += v

        v = 10
        DekTabLine(G, Y, v, cols)
        Header = New String() {"a", "b", "c", "d"}
        DekTabHeader(G, Y, cols, Header, Fonts(enStandardFont.Tekst6))
        Y += v



        ' D holds one value setting per numeric column (b, c, d) and is passed to DekTabValue for
        ' every row. n is the matching setting for the total box. Any version other than 16 or 17
        ' keeps the defaults, which equal the version 17 values.
        D = New Integer() {0, 2, 0}
        n = 0
        Select Case DeklaracjaWersja
            Case 16
                ' In version 17 the "zł, gr" label sits over column c, whose entry is 2, and "zł"
                ' sits over column d, whose entry is 0. Version 16 uses 2 for both columns.
                D = New Integer() {0, 2, 2}
                n = 2
            Case 17
                D = New Integer() {0, 2, 0}
                n = 0
        End Select

        ' Running field number. Each row takes Numer, Numer+1 and Numer+2 for columns b, c and d,
        ' then moves on by 3.
        Dim Numer As Integer = StartNumer

        ' The first two rows have longer descriptions and get 40 units. Rows 3 to 8 use 35.
        Dim h As Integer = 40

        DekTabLine(G, Y, h, cols, True)
        Header = New String() {"1. Wynagrodzenie ze stosunku: pracy, służbowego,spółdzielczego i z pracy nakładczej, a także zasiłki pieniężne z ubezpieczenia społecznego wypłacone przez zakład pracy", CType(Numer, String), CType(Numer + 1, String), CType(Numer + 2, String)}
        DekTabText(G, Y, h, cols, Header, DekFont)
        DekTabValue(G, Y, h, cols, New Integer() {Numer, Numer + 1, Numer + 2}, D)
        Y += h : Numer += 3
        DekTabLine(G, Y, h, cols, True)
        Header = New String() {"2. Dniówki obrachunkowe i udziały w dochodzie podzielnym rolniczej spółdzielni produkcyjnej lub innej spółdzielni zajmującej się produkcją rolną oraz zasiłki pieniężne z ubezpieczenia społecznego", CType(Numer, String), CType(Numer + 1, String), CType(Numer + 2, String)}
        DekTabText(G, Y, h, cols, Header, DekFont)
        DekTabValue(G, Y, h, cols, New Integer() {Numer, Numer + 1, Numer + 2}, D)
        Y += h : Numer += 3

        h = 35
        DekTabLine(G, Y, h, cols, True)
        Header = New String() {"3. Emerytury - renty krajowe oraz inne świadczenia, o których mowa w art.34 ust.7 ustawy", CType(Numer, String), CType(Numer + 1, String), CType(Numer + 2, String)}
        DekTabText(G, Y, h, cols, Header, DekFont)
        DekTabValue(G, Y, h, cols, New Integer() {Numer, Numer + 1, Numer + 2}, D)
        Y += h : Numer += 3

        DekTabLine(G, Y, h, cols, True)
        Header = New String() {"4. Emerytury - renty zagraniczne", CType(Numer, String), CType(Numer + 1, String), CType(Numer + 2, String)}
        DekTabText(G, Y, h, cols, Header, DekFont)
        DekTabValue(G, Y, h, cols, New Integer() {Numer, Numer + 1, Numer + 2}, D)
        Y += h : Numer += 3

        DekTabLine(G, Y, h, cols, True)
        Header = New String() {"5. Zasiłki pieniężne z ubezpieczenia społecznego wypłacone przez organ rentowy", CType(Numer, String), CType(Numer + 1, String), CType(Numer + 2, String)}
        DekTabText(G, Y, h, cols, Header, DekFont)
        DekTabValue(G, Y, h, cols, New Integer() {Numer, Numer + 1, Numer + 2}, D)
        Y += h : Numer += 3

        DekTabLine(G, Y, h, cols, True)
        Header = New String() {"6. Należności za pracę przypadające tymczasowo aresztowanym lub skazanym", CType(Numer, String), CType(Numer + 1, String), CType(Numer + 2, String)}
        DekTabText(G, Y, h, cols, Header, DekFont)
        DekTabValue(G, Y, h, cols, New Integer() {Numer, Numer + 1, Numer + 2}, D)
        Y += h : Numer += 3

        DekTabLine(G, Y, h, cols, True)
        Header = New String() {"7. Świadczenia wypłacone z Funduszu Pracy oraz z Funduszu Gwarantowanych Świadczeń Pracowniczych", CType(Numer, String), CType(Numer + 1, String), CType(Numer + 2, String)}
        DekTabText(G, Y, h, cols, Header, DekFont)
        DekTabValue(G, Y, h, cols, New Integer() {Numer, Numer + 1, Numer + 2}, D)
        Y += h : Numer += 3

        DekTabLine(G, Y, h, cols, True)
        Header = New String() {"8. Inne przychody", CType(Numer, String), CType(Numer + 1, String), CType(Numer + 2, String)}
        DekTabText(G, Y, h, cols, Header, DekFont)
        DekTabValue(G, Y, h, cols, New Integer() {Numer, Numer + 1, Numer + 2}, D)
        Y += h : Numer += 3

        ' The total takes the number right after the last row's third field: 19 + 8*3 = 43 when
        ' StartNumer is 19.
        DekRamka2(G, Y, cols(3), "Razem - suma kwot z wierszy od 1 do 8", CType(Numer, String), 0, n) : Y += DekRamkaHeight

        If Not Me.WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, firstY + c, cols(0) - 1, Y - firstY - c)
        End If
        ' The frame spans from firstY to the Y reached after the total box, so it grows with any
        ' rows added above.
        G.DrawRectangle(DekPen, 0, firstY, PageWidth, Y - firstY)
    End Sub
    ''' <summary>
    ''' Draws eleven strips of DekRamkaHeight. The first is a filled strip with no text, followed by
    ''' ten numbered boxes for fields StartNumer to StartNumer+9 (44 to 53 on page two). Y moves
    ''' down by the full eleven strips.
    ''' </summary>
    Private Sub Dek_C1(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer)
        If Not Me.WydrukBezWypelnien Then
            ' The whole block gets the light fill, then the white fill covers the ten box rows to
            ' the right of DekRamkaLeft, leaving a shaded left margin and top strip.
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 11 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, 10 * DekRamkaHeight)
        End If

        Dim x As Integer

        ' Rows drawn with x use 2 in version 16 and 0 in version 17. Any other version leaves x at
        ' its default of 0. Rows drawn with a literal 2 keep that value in every version.
        Select Case DeklaracjaWersja
            Case 16
                x = 2
            Case 17
                x = 0
        End Select

        DekRamka2(G, Y + 1 * DekRamkaHeight, cols(3), "Kwota zaliczek, których pobór został ograniczony na podstawie art.32 ust.2 ustawy", CType(StartNumer, String), -1, x)
        DekRamka2(G, Y + 2 * DekRamkaHeight, cols(3), "Kwota przypadająca do pobrania w związku z ograniczeniem poboru zaliczek w poprzednich miesiącach, dokonanym na podstawie art.32 ust.2 ustawy", CType(StartNumer + 1, String), -1, x)
        DekRamka2(G, Y + 3 * DekRamkaHeight, cols(3), "Kwota dodatkowo pobranego podatku wynikającego z rozliczenia za rok ubiegły", CType(StartNumer + 2, String), -1, 2)
        DekRamka2(G, Y + 4 * DekRamkaHeight, cols(3), "Zaliczenie nadpłaty wynikającej z rozliczenia za rok ubiegły", CType(StartNumer + 3, String), -1, 2)
        DekRamka2(G, Y + 5 * DekRamkaHeight, cols(3), "Zwrot nadpłaty w gotówce, wynikającej z rozliczenia za rok ubiegły", CType(StartNumer + 4, String), -1, 2)
        DekRamka2(G, Y + 6 * DekRamkaHeight, cols(3), "Kwota pobranego podatku, przekazana na PFRON oraz zakładowy fundusz rehabilitacji osób niepełnosprawnych", CType(StartNumer + 5, String), -1, x)
        DekRamka2(G, Y + 7 * DekRamkaHeight, cols(3), "Kwota pobranych zaliczek na podatek dochodowy od wypłat należności z tytułu działalności określonej w art.13 pkt 2 i 4-9 oraz art.18 ustawy, o których mowa w art.42 ust.1 ustawy", CType(StartNumer + 6, String), -1, x)
        DekRamka2(G, Y + 8 * DekRamkaHeight, cols(3), "Kwota pobranego podatku do przekazania do urzędu skarbowego", CType(StartNumer + 7, String), -1, 2)
        ' The label refers to field 51, which is StartNumer+7 when StartNumer is 44, so this text
        ' has to change along with the start number.
        DekRamka2(G, Y + 9 * DekRamkaHeight, cols(3), "Kwota potrąconego wynagrodzenia z tytułu terminowego wpłacenia podatku dochodowego z poz.51 - zgodnie z art.28 Ordynacji podatkowej", CType(StartNumer + 8, String), -1, x)
        DekRamka2(G, Y + 10 * DekRamkaHeight, cols(3), "Kwota do wpłaty", CType(StartNumer + 9, String), -1, 2)

        G.DrawRectangle(DekPen, 0, Y, PageWidth, 11 * DekRamkaHeight)
        Y += 11 * DekRamkaHeight
    End Sub
    ''' <summary>
    ''' Draws a three-strip section: the heading strip, then a two-strip framed box indented to
    ''' DekRamkaLeft. The box holds the field label and the value for StartNumer.
    ''' </summary>
    Private Sub Dek_D(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer)

        If Not Me.WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 3 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, 2 * DekRamkaHeight)
        End If
        G.DrawRectangle(DekPen, 0, Y, PageWidth, 3 * DekRamkaHeight)
        G.DrawRectangle(DekPen, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, 2 * DekRamkaHeight)

        DekDrawString(G, Litera + ". WYJAŚNIENIA DOTYCZĄCE WPŁATY", DekFontNaglowekB, 2, Y)
        DekDrawString(G, CType(StartNumer, String) + ". Wyjaśnienie różnicy między kwotą pobranego podatku a kwotą wypłaconego podatku", DekRamkaLeft, Y + DekRamkaHeight)

        ' R matches the inner box drawn above, so the value is laid out inside the same area as
        ' its label and frame.
        Dim R As Rectangle = New Rectangle(DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, 2 * DekRamkaHeight)
        DekDrawValue(G, StartNumer, R)
        Y += 3 * DekRamkaHeight
    End Sub
    ''' <summary>
    ''' Page one runs top to bottom: header, title, month/year boxes, legal description, office,
    ''' payer data, then section C starting at field 19. Fields 4 to 7 are numbered here by hand,
    ''' before section C's fields.
    ''' </summary>
    Protected Overrides Sub DekPage1(ByVal G As System.Drawing.Graphics)
        Dim Y As Integer = 0

        Dek_Header(G, Y, "PIT-4")
        DrawString(G, "DEKLARACJA NA ZALICZKĘ MIESIĘCZNĄ NA PODATEK DOCHODOWY", DekFontNaglowekB, Scale(80), Y, HorizontalAlignment.Center)
        DrawString(G, "OD ŁĄCZNEJ KWOTY DOKONANYCH WYPŁAT", DekFontNaglowekB, Scale(80), Y, HorizontalAlignment.Center)

        Y += 10
        DrawString(G, "W", DekFontNaglowekB, Scale(30), Y + 0)

        Dim x1, x2 As Integer
        x1 = Scale(40) : x2 = Scale(80)
        ' After the +10, moving up 8 makes the month/year boxes start 2 units below the pre-title
        ' Y while the "W" label sits 10 below it.
        Y -= 8
        G.DrawRectangle(DekPen, x1, Y, Scale(40), DekRamkaHeight)
        G.DrawRectangle(DekPen, x2, Y, Scale(40), DekRamkaHeight)

        DekDrawString(G, "4. Miesiąc", x1, Y + 0)
        DekDrawString(G, "5. rok", x2, Y + 0)
        ' Values 4 and 5 are drawn in the large value font. The font is set back to normal at once
        ' so every later value uses the normal size.
        DekFontValue = DekFontValueLarge
        DekDrawValue(G, 4, x1, Y + 0)
        DekDrawValue(G, 5, x2, Y + 0)
        DekFontValue = DekFontValueNormal

        ' Undoes the -8 and moves past the boxes, leaving Y at the boxes' bottom edge plus 8.
        Y += DekRamkaHeight + 8
        Dek_Description(G, Y, New String() {"Podstawa prawna", "Składający:", "Termin składania:", "Miejsce składania:", "Art.38 ust.1 i art.42 ust 1 ustawy z dnia 26 lipca 1991 r. o podatku dochodowym od osób fizycznych (Dz.U. z 2000 r. Nr 14, poz.176, z późn.zm.),zwanej dalej 'ustawą'.", "Płatnik podatku dochodowego od osób fizycznych.", "Do dnia 20 miesiąca nastepującego po miesiącu, w którym pobrano zaliczkę.", "Urząd skarbowy 1)według miejsca zamieszkania płatnika, a jeżeli płatnik nie jest osobą fizyczną, według siedziby bądź miejsca prowadzenia działalności, gdy płatnik nie posiada siedziby."}, New Integer() {2, 1, 1, 2})

        Y += 5

        Dek_MiejsceSkladania(G, Y, 6, "DEKLARACJI", ". Urząd skarbowy do którego adresowana jest deklaracja")


        Y += 5
        Dek_Daneplatnika(G, Y, 7, enDeklaracja.PIT4, "")

        Y += 5
        Dek_C(G, Y, "C", 19)
        Dek_Numer(G, "4", DeklaracjaWersja)
    End Sub
    ''' <summary>
    ''' Page two continues the field numbering from page one: C1 uses 44 to 53, D uses 54, E starts
    ''' at 55 and F at 58. Each section is separated by 5 units.
    ''' </summary>
    Protected Overrides Sub DekPage2(ByVal G As System.Drawing.Graphics)
        Dim Y As Integer = 0

        Dek_C1(G, Y, 44)
        Y += 5


        Dek_D(G, Y, "D", 54)

        Y += 5
        Dek_OswiadczeniePlatnika(G, Y, "E", 55, enDeklaracja.PIT4)
        Y += 5


        ' Version 16 uses the annotation routine that takes the declaration kind, and version 17
        ' uses the second variant. Any other version draws no section F.
        Select Case DeklaracjaWersja
            Case 16
                Dek_AdnotacjeUS(G, Y, Scale(40), "F", 58, enDeklaracja.PIT4)
            Case 17
                Dek_AdnotacjeUS2(G, Y, Scale(40), "F", 58)
        End Select

        Y += 5
        DrawString(G, "Objaśnienia", DekFont, PageWidth / 2, Y, HorizontalAlignment.Center)
        DrawString(G, "1) Ilekroć jest mowa o urzędzie skarbowym - oznacza to urząd skarbowy, którym kieruje właściwy dla płatnika naczelnik urzędu skarbowego.", DekFont, 0, Y)

        DrawString(G, "2) Suma wypłat brutto podlegających opodatkowaniu, z wyjątkiem wolnych od podatku na podstawie art.21, 52, 52a i 52c ustawy oraz dochodów, od", DekFont, 0, Y)
        DrawString(G, "   których na podstawie przepisów Ordynacji podatkowej zaniechano poboru podatku, pomniejszona zgodnie z przepisami ustawy o kwotę", DekFont, 0, Y)
        DrawString(G, "   potrąconych przez płatnika składek na ubezpieczenia emerytalne i rentowe oraz na ubezpieczenie chorobowe.", DekFont, 0, Y)
        DrawString(G, "3) Zaliczki na podatek, pomniejszone zgodnie z przepisami ustawy o składki na ubezpieczenie zdrowotne, o których mowa w art.27b ust.1 pkt2,", DekFont, 0, Y)
        DrawString(G, "   z zastrzeżeniem art.27b ust.2 ustawy.", DekFont, 0, Y)
        DrawString(G, "4) W poz. 50 należy wykazać łączną kwotę pobranych zaliczek na podatek dochodowy, obliczoną zgodnie z art.41 ust.1 ustawy pomniejszoną", DekFont, 0, Y)
        DrawString(G, "   zgodnie z przepisami ustawy o składki na ubezpieczenie zdrowotne, o których mowa w art.27b ust.1 pkt 2,", DekFont, 0, Y)
        DrawString(G, "   z zastrzeżeniem art.27b ust.2 ustawy.", DekFont, 0, Y)

        ' The two versions differ only in the legal references printed in the closing notes. Any
        ' other version prints none of these lines.
        Select Case DeklaracjaWersja
            Case 16
                DrawString(G, "Ilekroć w deklaracji jest mowa o Ordynacji podatkowej - oznacza to ustawę z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz.U.Nr 137,", DekFont, 0, Y)
                DrawString(G, "poz.926, z póź.zm.)", DekFont, 0, Y)
                DrawString(G, "*) Pouczenie", DekFont, PageWidth / 2, Y, HorizontalAlignment.Center)
                DrawString(G, "W przypadku niewpłacenia w obowiązującym terminie kwoty z poz.53 lub wpłacenia jej w niepełnej wysokości, niniejsza deklaracja stanowi", DekFont, 0, Y)
                DrawString(G, " podstawę do wystawienia tytułu wykonawczego, zgodnie z przepisami ustawy z dnia 17 czerwca 1966 r. o postępowaniu egzekucyjnym", DekFont, 0, Y)
                DrawString(G, "w administracji (Dz.U. z 2002 r. Nr 110, poz.968, z póź.zm.).", DekFont, 0, Y)
            Case 17
                DrawString(G, "Ilekroć w deklaracji jest mowa o Ordynacji podatkowej - oznacza to ustawę z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz.U.Nr z 2005 nr 8,", DekFont, 0, Y)
                DrawString(G, "poz.60, z póź.zm.)", DekFont, 0, Y)
                DrawString(G, "*) Pouczenie", DekFont, PageWidth / 2, Y, HorizontalAlignment.Center)
                DrawString(G, "W przypadku niewpłacenia w obowiązującym terminie kwoty z poz.53 lub wpłacenia jej w niepełnej wysokości, niniejsza deklaracja stanowi", DekFont, 0, Y)
                DrawString(G, " podstawę do wystawienia tytułu wykonawczego, zgodnie z przepisami ustawy z dnia 17 czerwca 1966 r. o postępowaniu egzekucyjnym", DekFont, 0, Y)
                DrawString(G, "w administracji (Dz.U. z 2005 r. Nr 229, poz.1954).", DekFont, 0, Y)

        End Select
        ' Called at the end of both pages with the same form number and version, so both pages
        ' carry the same marking.
        Dek_Numer(G, "4", DeklaracjaWersja)
    End Sub
End Class
