' Prints the four-page annual PIT-8AR flat-rate tax declaration, drawing its frames and text and
' filling them with values looked up by field number, such as "P19". PageInit works out the column
' boundaries that every month grid depends on; DekPage1 to DekPage4 then draw the header and payer
' data, a run of month-by-month sections and, on the last page, the statement, office annotations
' and notes. Each section goes through Sekcja, which draws a two-row grid with SzkieletPodstawowy,
' labels it and calls SekcjaDrawValue for its twelve fields, moving the shared vertical cursor Y
' forward by reference. DeklaracjaWersja (1 to 5) picks the wording, which rows appear and each
' section's first field number, and every section uses twelve consecutive numbers.
Imports Lanlerix.Kadry.Wydruki.Print
Imports Lanlerix.Kadry.Logic

''' <summary>
''' Overrides PageInit and the four page methods; helpers such as DekPen, Parameters, DrawString and
''' DeklaracjaWersja are used here but not declared in this class.
''' </summary>
Public Class prDeklarcjaPIT8AR
    Inherits prDeklaracje

    ''' <summary>
    ''' Boundaries of a four-column layout filled in PageInit: widths of Scale(100), Scale(18) and
    ''' Scale(28), then whatever is left up to PageWidth.
    ''' </summary>
    Dim cols(4) As Integer

#Region " REGION Na sekcji "
    ''' <summary>
    ''' Height of the title strip across the top of each section grid. Sekcja and SzkieletPodstawowy
    ''' both add it to Y, so changing it moves both month rows and the height each section takes up.
    ''' </summary>
    Dim _nsHeaderHeight As Integer = Scale(10)
    ''' <summary>
    ''' Height of each of the two month rows, so one section is _nsHeaderHeight + 2 * _nsBasicHeight
    ''' tall.
    ''' </summary>
    Dim _nsBasicHeight As Integer = Scale(15)
    ''' <summary>
    ''' Eight x positions: 0, the right edge of the row-label column, five inner month-column edges
    ''' and PageWidth. Index i (1 to 6) is the left edge of month column i.
    ''' </summary>
    Dim _nsCols(7) As Integer
    ''' <summary>
    ''' Height of the narrow strip at the top of each month row that holds the month numeral and the
    ''' field number. Values are drawn bottom-right in the space under it.
    ''' </summary>
    Dim _nsHeaderMies As Integer = Scale(4)
    ''' <summary>
    ''' Width of one month column. It stays 0 until PageInit runs, and SekcjaDrawValue uses it as
    ''' the width of every value box.
    ''' </summary>
    Dim _nsColWidth As Integer = 0
    Dim _nsBasicHeight2 As Integer

    ''' <summary>
    ''' Chooses which value areas SzkieletPodstawowy paints white over the light fill. Wszystko
    ''' whitens both rows, Part1_4 whitens the first four columns of the top row, and Part3_12
    ''' whitens top-row columns 3 to 6 plus the whole bottom row.
    ''' </summary>
    Private Enum _enNSWypelnienieBiale
        Wszystko
        Part1_4
        Part3_12
    End Enum
#End Region

    ''' <summary>
    ''' The base printing logic is given four pages, one for each DekPage1 to DekPage4 override
    ''' below.
    ''' </summary>
    Public Sub New()
        MaxPage = 4
    End Sub

    ''' <summary>
    ''' Fills both column tables. Every section grid and value box reads _nsCols and _nsColWidth, so
    ''' this must run before any page method draws a section.
    ''' </summary>
    Protected Overrides Sub PageInit(ByVal g As Graphics)
        MyBase.PageInit(g)
        ' Each boundary is the previous one plus a scaled width, and the last one is pinned to
        ' PageWidth.
        cols(0) = 0
        cols(1) = cols(0) + Scale(100)
        cols(2) = cols(1) + Scale(18)
        cols(3) = cols(2) + Scale(28)
        cols(4) = PageWidth

        ' The label column runs from 0 to Scale(38), and the rest of the page width is split into
        ' six equal month columns.
        _nsCols(0) = 0
        _nsCols(1) = Scale(38)
        ' The division yields a fractional value that is rounded on assignment to Integer. For
        ' example, if Scale(38) were 38 and PageWidth 190, then 152 / 6 = 25.33 gives 25, and the
        ' edges fall at 38, 63, 88, 113, 138 and 163.
        _nsColWidth = (PageWidth - _nsCols(1)) / 6
        _nsCols(2) = _nsCols(1) + _nsColWidth
        _nsCols(3) = _nsCols(2) + _nsColWidth
        _nsCols(4) = _nsCols(3) + _nsColWidth
        _nsCols(5) = _nsCols(4) + _nsColWidth
        _nsCols(6) = _nsCols(5) + _nsColWidth
        ' The last edge is set to PageWidth, not to the previous edge plus _nsColWidth, so the
        ' sixth column takes up the rounding remainder (27 instead of 25 in the example above).
        _nsCols(7) = PageWidth
    End Sub

    ''' <summary>
    ''' Draws the shaded two-line heading of part C and moves Y below it, ready for the first Sekcja
    ''' call.
    ''' </summary>
    Private Sub Dek_C(ByVal G As System.Drawing.Graphics, ByRef Y As Integer)
        ' The frame height is a fixed 40, not passed through Scale, and the two text lines sit at
        ' offsets 0 and 20 inside it.
        Dim ramka_h As Integer = 40

        Dim r As New Rectangle(0, Y, PageWidth, ramka_h)
        ' The fill is painted before the border so the outline stays visible on top of it.
        If WydrukBezWypelnien = False Then DekWypelnij(G, ColorWypelnieniaJasnego, r)
        G.DrawRectangle(DekPen, r)

        Dim s As String

        s = "C. WYKAZ NALEŻNEGO ZRYCZAŁTOWANEGO PODATEKU DOCHODOWEGO POBRANEGO"
        DekDrawString(G, s, DekFontNaglowekB, 2, Y + 0)

        s = "       ZA POSZCZEGÓLNE MIESIĄCE ROKU PODATKOWEGO"
        DekDrawString(G, s, DekFontNaglowekB, 2, Y + 20)

        ' Y is ByRef, so the caller continues drawing directly under this frame.
        Y += ramka_h
    End Sub

    'Ramka Deklaracji w której są dwa tabele
    Private Sub SzkieletPodstawowy(ByVal G As System.Drawing.Graphics, ByRef Y As Integer, Optional ByVal RodzajWypelnieniaJasnego As _enNSWypelnienieBiale = _enNSWypelnienieBiale.Wszystko)
        'wysokość prostokątów 
        Dim ramka_h As Integer = _nsHeaderHeight + (_nsBasicHeight * 2)

        Dim i As Integer
        ' The outer frame covers the label column and all six month columns. It is first flooded
        ' with the light colour, and the selected value areas are then repainted white.
        Dim r As New Rectangle(0, Y, _nsCols(7), ramka_h)
        If WydrukBezWypelnien = False Then DekWypelnij(G, ColorWypelnieniaJasnego, r)
        If WydrukBezWypelnien = False Then
            ' Each white rectangle starts just under the month strip (Y + _nsHeaderHeight +
            ' _nsHeaderMies) and is a row height minus the strip tall. This leaves the strip and
            ' the label column in the light colour.
            Select Case RodzajWypelnieniaJasnego
                Case _enNSWypelnienieBiale.Wszystko
                    Dim rw As New Rectangle(_nsCols(1), Y + _nsHeaderHeight + _nsHeaderMies, _nsCols(7) - _nsCols(1), _nsBasicHeight - _nsHeaderMies)
                    G.FillRectangle(Brushes.White, rw)
                    ' Offset moves the same rectangle down by exactly one row, so the bottom row
                    ' gets a white area of the same shape.
                    rw.Offset(0, _nsBasicHeight)
                    G.FillRectangle(Brushes.White, rw)
                Case _enNSWypelnienieBiale.Part1_4
                    Dim rw As New Rectangle(_nsCols(1), Y + _nsHeaderHeight + _nsHeaderMies, _nsCols(5) - _nsCols(1), _nsBasicHeight - _nsHeaderMies)
                    G.FillRectangle(Brushes.White, rw)
                Case _enNSWypelnienieBiale.Part3_12
                    Dim rw As New Rectangle(_nsCols(3), Y + _nsHeaderHeight + _nsHeaderMies, _nsCols(7) - _nsCols(3), _nsBasicHeight - _nsHeaderMies)
                    G.FillRectangle(Brushes.White, rw)
                    rw = New Rectangle(_nsCols(1), Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight, _nsCols(7) - _nsCols(1), _nsBasicHeight - _nsHeaderMies)
                    G.FillRectangle(Brushes.White, rw)
            End Select
        End If
        ' Borders and grid lines are drawn after all fills so the white rectangles cannot cover
        ' them.
        G.DrawRectangle(DekPen, r)
        G.DrawLine(DekPen, 0, Y + _nsHeaderHeight, _nsCols(7), Y + _nsHeaderHeight)
        ' The line between the two rows starts at _nsCols(1), not at 0, so the label column is one
        ' cell spanning both rows.
        G.DrawLine(DekPen, _nsCols(1), Y + _nsHeaderHeight + _nsBasicHeight, _nsCols(7), Y + _nsHeaderHeight + _nsBasicHeight)

        ' Only edges 1 to 6 are drawn here, from the bottom of the title strip down. Edge 7 is the
        ' right side of the outer rectangle.
        For i = 1 To 6
            G.DrawLine(DekPen, _nsCols(i), Y + _nsHeaderHeight, _nsCols(i), Y + ramka_h)
        Next

        ' These two lines close off the month strip at the top of each row, across the month
        ' columns only.
        G.DrawLine(DekPen, _nsCols(1), Y + _nsHeaderHeight + _nsHeaderMies, _nsCols(7), Y + _nsHeaderHeight + _nsHeaderMies)
        G.DrawLine(DekPen, _nsCols(1), Y + _nsHeaderHeight + _nsBasicHeight + _nsHeaderMies, _nsCols(7), Y + _nsHeaderHeight + _nsBasicHeight + _nsHeaderMies)
        Dim Miesiące As String() = New String() {"I", "II", "III", "IV", "V", "VI", "VII", "VIII", "IX", "X", "XI", "XII"}
        For i = 1 To 6
            ' Each numeral is centred on the midpoint of its column. For i = 1, "I" goes to
            ' _nsCols(1) + (_nsCols(2) - _nsCols(1)) / 2, and "VII" goes to the same x one row
            ' lower.
            DrawString(G, Miesiące(i - 1), Fonts(enStandardFont.Tekst6), _nsCols(i) + (_nsCols(i + 1) - _nsCols(i)) / 2, Y + _nsHeaderHeight, HorizontalAlignment.Center)
            DrawString(G, Miesiące(i + 5), Fonts(enStandardFont.Tekst6), _nsCols(i) + (_nsCols(i + 1) - _nsCols(i)) / 2, Y + _nsHeaderHeight + _nsBasicHeight, HorizontalAlignment.Center)
        Next
    End Sub

    Private Sub Sekcja(ByVal g As Graphics, ByRef Y As Integer, ByVal Numer As Integer, ByVal NaglowekStr As String, ByVal Naglowek2Str As String, Optional ByVal RodzajWypelnieniaJasnego As _enNSWypelnienieBiale = _enNSWypelnienieBiale.Wszystko)
        Dim i As Integer

        ' The grid and fills are drawn first so the text and values written next land on top of
        ' them.
        SzkieletPodstawowy(g, Y, RodzajWypelnieniaJasnego)
        ' The numbered row title fills the whole title strip and is wrapped to fit its width.
        DrawStringWrap(g, NaglowekStr, DekFontNaglowekB, DekBrush, New Rectangle(0, Y, _nsCols(7), _nsHeaderHeight), 1)
        ' The second label is placed only in the label cell of the bottom row, inset 10 from the
        ' left edge, so the top-row label cell stays empty.
        DrawStringWrap(g, Naglowek2Str, Fonts(enStandardFont.Tekst8B), DekBrush, New Rectangle(10, Y + _nsHeaderHeight + _nsBasicHeight, _nsCols(1) - 10, _nsBasicHeight), 1)
        ' Field numbers run left to right, top row first. With Numer = 19, the top row shows 19 to
        ' 24 and the bottom row 25 to 30, so the next section starts at Numer + 12.
        For i = 1 To 6
            DrawString(g, CStr(Numer + i - 1) & ".", Fonts(enStandardFont.Tekst6), _nsCols(i) + 1, Y + _nsHeaderHeight + _nsHeaderMies, HorizontalAlignment.Left)
            DrawString(g, CStr(Numer + i + 5) & ".", Fonts(enStandardFont.Tekst6), _nsCols(i) + 1, Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight, HorizontalAlignment.Left)
            ' The fourth argument is a position from 1 to 12: i for the top row and i + 6 for the
            ' bottom row, matching the field numbers printed just above.
            SekcjaDrawValue(g, Y, Numer + i - 1, i)
            SekcjaDrawValue(g, Y, Numer + i + 5, i + 6)
        Next
        ' The same total height that SzkieletPodstawowy framed, so consecutive Sekcja calls stack
        ' with no gap.
        Y += _nsHeaderHeight + (_nsBasicHeight * 2)
    End Sub

    ''' <summary>
    ''' Prints the stored value of one field inside its month cell. Y is the top of the section and
    ''' is not changed here.
    ''' </summary>
    Private Sub SekcjaDrawValue(ByVal g As Graphics, ByVal Y As Integer, ByVal FieldNumber As Integer, ByVal Kolumna As Integer)
        Dim ValueStr As String
        Dim X As Integer
        Dim _Y As Integer

        ' The lookup key is "P" followed by the field number, for example "P25" for the first
        ' bottom-row cell of the section that starts at 19.
        ValueStr = Parameters("P" & FieldNumber, "")
        _Y = Y + _nsHeaderHeight
        ' Positions 7 to 12 map to the bottom row. For example, position 9 becomes column 3, and
        ' _Y moves down one row height.
        If Kolumna > 6 Then
            Kolumna -= 6
            _Y += _nsBasicHeight
        End If
        X = _nsCols(Kolumna)
        ' The box is one month column wide and a full row tall, starting at the top of the row.
        ' Bottom-right alignment puts the amount in the lower right corner, clear of the month
        ' strip.
        DrawString(g, ValueStr, Fonts(enStandardFont.Tekst8B), DekBrush, New Rectangle(X, _Y, _nsColWidth, _nsBasicHeight), ContentAlignment.BottomRight)
    End Sub

    Private Sub SekcjaDrawValue2(ByVal g As Graphics, ByVal Y As Integer, ByVal FieldNumber As Integer, ByVal Kolumna As Integer)
        Dim ValueStr As String
        Dim X As Integer
        Dim _Y As Integer

        ValueStr = Parameters("P" & FieldNumber, "")
        _Y = Y + 10
        Select Case Kolumna
            Case Is > 18
                Kolumna -= 18
                _Y += _nsHeaderMies + (_nsBasicHeight2 * 3)
            Case Is > 12
                Kolumna -= 12
                _Y += _nsHeaderMies + (_nsBasicHeight2 * 2)
            Case Is > 6
                Kolumna -= 6
                _Y += _nsBasicHeight2
        End Select
        X = _nsCols(Kolumna)
        DrawString(g, ValueStr, Fonts(enStandardFont.Tekst8B), DekBrush, New Rectangle(X, _Y, _nsColWidth, _nsBasicHeight), ContentAlignment.BottomRight)
    End Sub

    ''' <summary>
    ''' Draws the first page: header, title and year box, the fixed description block, the
    ''' tax-office and payer blocks, then the part C heading and the first section rows.
    ''' </summary>
    Protected Overrides Sub DekPage1(ByVal G As System.Drawing.Graphics)
        Dim s As String()
        Dim CountLines As Integer()
        Dim w As Integer
        Dim Y As Integer = 0

        Dek_Header(G, Y, "PIT-8AR")

        DrawString(G, "DEKLARACJA ROCZNA O ZRYCZAŁTOWANYM PODATKU DOCHODOWYM", DekFontNaglowekB, Scale(80), Y, HorizontalAlignment.Center)

        ' Y goes down 10 for the word "za", then back up 8 so the year box starts 2 below the
        ' title line and beside "za".
        Y += 10
        DrawString(G, "za", DekFontNaglowekB, Scale(50), Y + 0)

        w = Scale(60)
        Y -= 8
        G.DrawRectangle(DekPen, w, Y, Scale(40), DekRamkaHeight)
        DekDrawString(G, "4. rok", w, Y + 0)
        ' Field 4 (the year) is drawn in the large value font, and the normal font is restored
        ' right after so later values are not enlarged.
        DekFontValue = DekFontValueLarge
        DekDrawValue(G, 4, w, Y + 0)
        DekFontValue = DekFontValueNormal

        ' Moves below the year box with an 8-unit gap.
        Y += DekRamkaHeight + 8

        ' One entry for each of the four label/text pairs in s; s holds the four labels first,
        ' then the four texts.
        CountLines = {2, 1, 2, 2}
        ' Versions 1 and 2 and versions 3 to 5 differ in the legal reference and the fourth label.
        ' Only versions 1 to 5 assign s; any other value leaves it Nothing when it is passed to
        ' Dek_Description.
        Select Case DeklaracjaWersja
            Case 1, 2
                Dim s_tab As String() = New String() {"Podstawa prawna", _
                                                      "Składający:", _
                                                      "Termin składania:", _
                                                      "Miejsce składania:", _
                                                      "Art.42 ust.1a ustawy z dnia 26 lipca 1991 r. o podatku dochodowym od osób fizycznych (Dz.U. z 2010 r. Nr 51, poz.307, z późn.zm.),zwanej dalej 'ustawą'.", _
                                                      "Płatnik zryczałtowanego podatku dochodowego od osób fizycznych.", _
                                                      "Do końca stycznia roku następującego po roku podatkowym. W przypadku zaprzestania działalności podatowej przez płatnika przed tym terminem - do dnia zaprzestania tej działalnosci.", _
                                                      "Urząd skarbowy 1) według miejsca zamieszkania płatnika, a jeżeli płatnik nie jest osobą fizyczną, według siedziby bądź miejsca prowadzenia działalności, gdy płatnik nie posiada siedziby."}
                s = s_tab
            Case 3, 4, 5
                Dim s_tab As String()
                s_tab = New String() {"Podstawa prawna", _
                                              "Składający:", _
                                              "Termin składania:", _
                                              "Otrzymuje:", _
                                              "Art.42 ust.1a ustawy z dnia 26 lipca 1991 r. o podatku dochodowym od osób fizycznych (Dz.U. z 2012 r. poz.361, z późn.zm.),zwanej dalej 'ustawą'.", _
                                              "Płatnik zryczałtowanego podatku dochodowego od osób fizycznych.", _
                                              "Do końca stycznia roku następującego po roku podatkowym. W przypadku zaprzestania działalności podatowej przez płatnika przed tym terminem - do dnia zaprzestania tej działalnosci.", _
                                              "Urząd skarbowy 1) według miejsca zamieszkania płatnika, a jeżeli płatnik nie jest osobą fizyczną, według siedziby bądź miejsca prowadzenia działalności, gdy płatnik nie posiada siedziby."}
                s = s_tab
        End Select
        Dek_Description(G, Y, s, CountLines)

        Y += 5
        ' This block is numbered from field 5, which follows the year field 4.
        Dek_MiejsceCelSkladania(G, Y, 5, "DEKLARACJI", ". Urząd skarbowy do którego adresowana jest deklaracja", "deklaracji", "3)")

        Y += 5
        ' Payer data starts at field 7 in every version, but versions 3 to 5 use the
        ' Dek_Daneplatnika3 variant of the block.
        Select Case DeklaracjaWersja
            Case 1, 2
                Dek_Daneplatnika(G, Y, 7, enDeklaracja.PIT8AR, "Nazwa pełna, REGON */ Nazwisko, pierwsze imię, data urodzenia **")
            Case 3, 4, 5
                Dek_Daneplatnika3(G, Y, 7, enDeklaracja.PIT8AR, "Nazwa pełna, REGON */ Nazwisko, pierwsze imię, data urodzenia **")
        End Select


        Y += 5
        ' Part C's heading must come before the Sekcja calls, because it advances Y to where the
        ' first grid starts.
        Dek_C(G, Y)

        ' Versions 1 and 2 start the sections at field 19, and versions 3 to 5 at field 9.
        ' Versions 3 to 5 fit three rows on this page instead of two, so row 3 moves here from
        ' page 2.
        Select Case DeklaracjaWersja
            Case 1, 2
                Sekcja(G, Y, 19, "1. Wygrane w konkursach, grach i zakładach wzajemnych oraz nagrody związane ze sprzedażą premiową (art.30 ust.1 pkt.2 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 31, "2. Świadczenia otrzymane przez emerytów lub rencistów będących byłymi pracownikami (art.30 ust.1 pkt. 4 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
            Case 3, 4, 5
                Sekcja(G, Y, 9, "1. Wygrane w konkursach, grach i zakładach wzajemnych oraz nagrody związane ze sprzedażą premiową (art.30 ust.1 pkt.2 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 21, "2. Świadczenia otrzymane przez emerytów lub rencistów będących byłymi pracownikami (art.30 ust.1 pkt. 4 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 33, "3. Świadczenia pienięzne otrzymane przez funkcjonariuszy służb mundurowych oraz żołnierzy, wyminione w art.30 ust.1 pkt. 4a ustawy", "Kwoty pobranego zryczałtowanego podatku")
        End Select

        ' Each page ends with the same footer call, given the form code and the version.
        Dek_Numer(G, "8AR", DeklaracjaWersja)
    End Sub

    ''' <summary>
    ''' Continues the section rows from the top of a new page, with Y reset to 0, keeping the
    ''' 12-field steps from page 1 (43 after 31, or 45 after 33).
    ''' </summary>
    Protected Overrides Sub DekPage2(ByVal G As System.Drawing.Graphics)
        Dim Y As Integer = 0

        Select Case DeklaracjaWersja
            Case 1, 2
                Sekcja(G, Y, 43, "3. Świadczenia pienięzne otrzymane przez funkcjonariuszy służb mundurowych oraz żołnierzy, wyminione w art.30 ust.1 pkt. 4a ustawy", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 55, "4. Jednorazowe odszkodowania za skrócenie okresu wypowiedzenia wypłacane żołnierzom zwialnianym z zawodowej służby wojskowej (art.30 ust.1 pkt. 13 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 67, "5. Należności osób zagranicznych, wymienione w art.29 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 79, "6. Odsetki od pożyczek(z wyjątkiem gdy udzielanie pożyczek jest przedmiotem działalności gospodarczej), odsetki i dyskonto od papierów wartościowych (art.30a ust.1 pkt. 1 i 2 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 91, "7. Odsetki lub inne przychody od środków pieniężnych zgromadzonych na rachunku podatnika lub w innych formach oszczędzania, przechowywania lub inwestowania (art.30a ust.1 pkt.3 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 103, "8. Dywidendy i inne przychody z tytułu udziału w zyskach osób prawnych (art.30a ust.1 pkt.4 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
            Case 3, 4
                Sekcja(G, Y, 45, "4. Jednorazowe odszkodowania za skrócenie okresu wypowiedzenia wypłacane żołnierzom zwialnianym z zawodowej służby wojskowej (art.30 ust.1 pkt. 13 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 57, "5. Należności osób zagranicznych, wymienione w art.29 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 69, "6. Odsetki od pożyczek(z wyjątkiem gdy udzielanie pożyczek jest przedmiotem działalności gospodarczej), odsetki i dyskonto od papierów wartościowych (art.30a ust.1 pkt. 1 i 2 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 81, "7. Odsetki lub inne przychody od środków pieniężnych zgromadzonych na rachunku podatnika lub w innych formach oszczędzania, przechowywania lub inwestowania (art.30a ust.1 pkt.3 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 93, "8. Dywidendy i inne przychody z tytułu udziału w zyskach osób prawnych (art.30a ust.1 pkt.4 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 105, "9. Dochód z tytułu udziału w funduszach kapitałowych (art.30a ust.1 pkt.5 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
            ' Version 5 adds the individual pension account row as row 5 at field 57. Every later
            ' row shifts down by one number and 12 fields, compared with versions 3 and 4.
            Case 5
                Sekcja(G, Y, 45, "4. Jednorazowe odszkodowania za skrócenie okresu wypowiedzenia wypłacane żołnierzom zwialnianym z zawodowej służby wojskowej (art.30 ust.1 pkt. 13 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 57, "5. Kwoty wypłat z indywidualnego konta zabezpieczenia emerytalnego (art. 30 ust.1 pkt 14 ustawy", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 69, "6. Należności osób zagranicznych, wymienione w art.29 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 81, "7. Odsetki od pożyczek(z wyjątkiem gdy udzielanie pożyczek jest przedmiotem działalności gospodarczej), odsetki i dyskonto od papierów wartościowych (art.30a ust.1 pkt. 1 i 2 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 93, "8. Odsetki lub inne przychody od środków pieniężnych zgromadzonych na rachunku podatnika lub w innych formach oszczędzania, przechowywania lub inwestowania (art.30a ust.1 pkt.3 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 105, "9. Dywidendy i inne przychody z tytułu udziału w zyskach osób prawnych (art.30a ust.1 pkt.4 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
        End Select

        Dek_Numer(G, "8AR", DeklaracjaWersja)
    End Sub

    ''' <summary>
    ''' Third page of section rows; each version picks up its numbering where page 2 ended (115, or
    ''' 117 after 105).
    ''' </summary>
    Protected Overrides Sub DekPage3(ByVal G As System.Drawing.Graphics)
        Dim Y As Integer = 0

        Select Case DeklaracjaWersja
            Case 1, 2
                Sekcja(G, Y, 115, "9. Dochód z tytułu udziału w funduszach kapitałowych (art.30a ust.1 pkt.5 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 127, "10. Kwoty wypłacane po śmierci członka otwartego funduszu emerytalnego (art.30a ust.1 pkt.6 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 139, "11. Dochody członka pracowniczego funduszu emerytalnego z tytułu przeniesienia akcji (art.30a ust.1 pkt.7 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 151, "12. Przychody z tytułu zbycia prawa poboru akcji (art.30a ust.1 pkt.8 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 163, "13. Inne należności niewymienione w wierszach 1-12", "Kwoty pobranego zryczałtowanego podatku")
                ' The total row passes Wszystko explicitly, which is the same white-fill pattern
                ' Sekcja uses by default.
                Sekcja(G, Y, 175, "14. Suma pobranego zryczałtowanego podatku za poszczególne miesiące z wierszy 1-13", "Kwoty pobranego zryczałtowanego podatku", _enNSWypelnienieBiale.Wszystko)
            Case 3, 4
                Sekcja(G, Y, 117, "10. Kwoty wypłacane po śmierci członka otwartego funduszu emerytalnego (art.30a ust.1 pkt.6 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 129, "11. Dochody członka pracowniczego funduszu emerytalnego z tytułu przeniesienia akcji (art.30a ust.1 pkt.7 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 141, "12. Przychody z tytułu zbycia prawa poboru akcji (art.30a ust.1 pkt.8 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 153, "13. Inne należności niewymienione w wierszach 1-12", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 165, "14. Suma pobranego zryczałtowanego podatku do przekazania do urzędu skarbowego za poszczególne miesiące z wierszy 1-13", "Kwoty pobranego zryczałtowanego podatku", _enNSWypelnienieBiale.Wszystko)
                Sekcja(G, Y, 177, "15. Wymagrodzenie z tytułu terminowego wpłacenia podatku dochodowego za poszczególne miesiące  - zgodnie z art. 28 Ordynacji podatkowej", "Kwoty wynagrodzenia", _enNSWypelnienieBiale.Wszystko)
            Case 5
                Sekcja(G, Y, 117, "10. Dochód z tytułu udziału w funduszach kapitałowych (art.30a ust.1 pkt.5 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 129, "11. Kwoty wypłacane po śmierci członka otwartego funduszu emerytalnego (art.30a ust.1 pkt.6 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 141, "12. Dochody członka pracowniczego funduszu emerytalnego z tytułu przeniesienia akcji (art.30a ust.1 pkt.7 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 153, "13. Przychody z tytułu zbycia prawa poboru akcji (art.30a ust.1 pkt.8 ustawy)", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 165, "14. Inne należności niewymienione w wierszach 1-13", "Kwoty pobranego zryczałtowanego podatku")
                Sekcja(G, Y, 177, "15. Suma pobranego zryczałtowanego podatku do przekazania do urzędu skarbowego za poszczególne miesiące z wierszy 1-14", "Kwoty pobranego zryczałtowanego podatku", _enNSWypelnienieBiale.Wszystko)
        End Select

        Dek_Numer(G, "8AR", DeklaracjaWersja)
    End Sub

    ''' <summary>
    ''' Last page: the remaining section rows, the payer statement (part D), the tax-office
    ''' annotations (part E), and then the version-specific notes, instruction and explanations.
    ''' </summary>
    Protected Overrides Sub DekPage4(ByVal G As System.Drawing.Graphics)
        Dim Y As Integer = 0

        Select Case DeklaracjaWersja
            Case 1, 2
                Sekcja(G, Y, 187, "15. Kwota potrąconego wymagrodzenia z tytułu terminowego wpłacenia podatku dochodowego - zgodnie z art. 28 Ordynacji podatkowej", "Kwoty wynagrodzenia", _enNSWypelnienieBiale.Wszystko)
                ' The amounts-to-pay row starts at 199, so it covers fields 199 to 210. This is
                ' the range the instruction below cites for versions 1 and 2.
                Sekcja(G, Y, 199, "16. Kwoty do wpłaty", "Kwoty do wpłaty  *)", _enNSWypelnienieBiale.Wszystko)
                Y += 5
                ' Part D starts right after the last section's twelve fields (199 + 12 = 211), and
                ' part E starts 3 fields later at 214. The same gap holds in the other branches
                ' (201/204 and 213/216).
                Dek_OswiadczeniePlatnika(G, Y, "D", 211, enDeklaracja.PIT8AR)
                Y += 5
                Dek_AdnotacjeUS2(G, Y, Scale(40), "E", 214)
            Case 3, 4
                Dim Y0 As Integer
                Dim r As Rectangle

                ' The top of row 16 is saved before Sekcja moves Y, so the explanatory note can be
                ' placed inside that row's frame afterwards.
                Y0 = Y
                Sekcja(G, Y, 189, "16. Kwoty do wpłaty za poszczególne miesiące  roku podatkowego", "Kwoty do wpłaty  *)", _enNSWypelnienieBiale.Wszystko)
                ' The note sits 20 below the top of the row and spans the page width minus a
                ' 3-unit margin on each side. It is drawn after the grid so it overlays it.
                r = New Rectangle(3, Y0 + 20, PageWidth - 6, 20)
                DrawStringWrap(G, "Od kwot za poszczególne miesiące z wiersza 14 należy odpowiednio odjąć kwoty z wiersza 15.", _
                                      Fonts(enStandardFont.Tekst8), DekBrush, _
                                      r, 0)
                _nsHeaderHeight = Scale(10)
                Y += 5
                Dek_OswiadczeniePlatnika(G, Y, "D", 201, enDeklaracja.PIT8AR)
                Y += 5
                Dek_AdnotacjeUS2(G, Y, Scale(40), "E", 204)
            Case 5
                Dim Y0 As Integer
                Dim r As Rectangle

                Sekcja(G, Y, 189, "16. Wymagrodzenie z tytułu terminowego wpłacenia podatku dochodowego za poszczególne miesiące  - zgodnie z art. 28 Ordynacji podatkowej", "Kwoty wynagrodzenia", _enNSWypelnienieBiale.Wszystko)
                ' In version 5, the saved top belongs to row 17, the amounts-to-pay row, because a
                ' remuneration row 16 is printed before it.
                Y0 = Y
                Sekcja(G, Y, 201, "17. Kwoty do wpłaty za poszczególne miesiące roku podatkowego", "Kwoty do wpłaty  *)", _enNSWypelnienieBiale.Wszystko)
                r = New Rectangle(3, Y0 + 20, PageWidth - 6, 20)
                ' The row numbers in this note are one higher than in versions 3 and 4 because of
                ' the row that version 5 inserts on page 2.
                DrawStringWrap(G, "Od kwot za poszczególne miesiące z wiersza 15 należy odpowiednio odjąć kwoty z wiersza 16", _
                                      Fonts(enStandardFont.Tekst8), DekBrush, _
                                      r, 0)
                _nsHeaderHeight = Scale(10)
                Y += 5
                Dek_OswiadczeniePlatnika(G, Y, "D", 213, enDeklaracja.PIT8AR)
                Y += 5
                Dek_AdnotacjeUS2(G, Y, Scale(40), "E", 216)
        End Select

        ' The footnotes start 25 below the annotations block. Versions 3 to 5 add a footnote about
        ' art.30a ust.2a, so the correction note becomes number 3 there.
        Y += 25
        Select Case DeklaracjaWersja
            Case 1, 2
                DrawString(G, "1) Ilekroć jest mowa o urzędzie skarbowym - oznacza to urząd skarbowy, którym kieruje właściwy dla płatnika naczelnik urzędu", DekFont, 0, Y)
                DrawString(G, "   skarbowego", DekFont, 0, Y)
                DrawString(G, "2) Zgodnie z art.81 Ordynacji podatkowej, płatnik może skorygować złożoną deklarację poprzez złożenie deklaracji korygującej", DekFont, 0, Y)
                DrawString(G, "   wraz z dołączonym pisemnym uzasadnieniem przyczyn korekty.", DekFont, 0, Y)
            Case 3, 4, 5
                DrawString(G, "1) Ilekroć w deklaracji jest mowa o urzędzie skarbowym - oznacza to urząd skarbowy, którym kieruje właściwy dla płatnika naczelnik ", DekFont, 0, Y)
                DrawString(G, "   urzędu skarbowego", DekFont, 0, Y)
                DrawString(G, "2) Deklarację dotyczącą podatku pobranego zgodnie z art.30a ust.2a ustawy, płatnicy, o których mowa w art.41 ust.10 ustawy", DekFont, 0, Y)
                DrawString(G, "   przesyłają do urzędu skarbowego właściwego w sprawach opodatkowania osób zagranicznych", DekFont, 0, Y)
                DrawString(G, "3) Zgodnie z art.81 Ordynacji podatkowej płatnik może skorygować złożoną deklarację przez złożenie deklaracji korygującej", DekFont, 0, Y)
                DrawString(G, "   wraz z dołączonym pisemnym uzasadnieniem przyczyn korekty.", DekFont, 0, Y)
        End Select

        Y += 5
        ' The instruction heading is centred on the page by placing it at half of PageWidth with
        ' centred alignment.
        DrawString(G, "*) Pouczenie", DekFont, PageWidth / 2, Y, HorizontalAlignment.Center)
        Select Case DeklaracjaWersja
            Case 1, 2
                ' The cited range 199 to 210 matches the twelve fields of row 16 drawn at 199 for
                ' versions 1 and 2. Versions 3 and 4 cite 189 to 200, and version 5 cites 201 to
                ' 212.
                DrawString(G, "W przypadku niewpłacenia w obowiązującym terminie kwot z poz. od 199 do 210 lub wpłacenia ich w niepełnej wysokości, niniejsza deklaracja", DekFont, 0, Y)
                DrawString(G, "stanowi podstawę do wystawienia tytułu wykonawczego, zgodnie z przepisami ustawy z dnia 17 czerwca 1966r. o postępowaniu egzekucyjnym", DekFont, 0, Y)
                DrawString(G, "w administracji (Dz.U. z 2005r. nr 299, poz 1954, z późń.zm.", DekFont, 0, Y)
            Case 3, 4
                DrawString(G, "W przypadku niewpłacenia w obowiązującym terminie kwot z poz. od 189 do 200 lub wpłacenia ich w niepełnej wysokości, niniejsza deklaracja", DekFont, 0, Y)
                DrawString(G, "stanowi podstawę do wystawienia tytułu wykonawczego, zgodnie z przepisami ustawy z dnia 17 czerwca 1966r. o postępowaniu egzekucyjnym", DekFont, 0, Y)
                DrawString(G, "w administracji (Dz. U. z 2012 r. poz. 1015, z późn. zm.)", DekFont, 0, Y)
                Y += 5
                DrawString(G, "Za uchybienie obowiązkom płatnika grozi odpowiedzialność przewidziana w Kodeksie karnym skarbowym", DekFont, 0, Y)
            Case 5
                DrawString(G, "W przypadku niewpłacenia w obowiązującym terminie kwot z poz. od 201 do 212 lub wpłacenia ich w niepełnej wysokości niniejsza deklaracja", DekFont, 0, Y)
                DrawString(G, "stanowi podstawę do wystawienia tytułu wykonawczego, zgodnie z przepisami ustawy z dnia 17 czerwca 1966 r. o postępowaniu egzekucyjnym ", DekFont, 0, Y)
                DrawString(G, "w administracji (Dz. U. z 2012 r. poz. 1015, z późn. zm.).", DekFont, 0, Y)
                Y += 5
                DrawString(G, "Za uchybienie obowiązkom płatnika grozi odpowiedzialność przewidziana w Kodeksie karnym skarbowym", DekFont, 0, Y)
        End Select

        ' The explanations are chosen by version too; versions 1 and 2 share one block that
        ' differs only in item 3.
        DrawString(G, "Objaśnienia", DekFont, PageWidth / 2, Y, HorizontalAlignment.Center)
        Select Case DeklaracjaWersja
            Case 1, 2
                DrawString(G, "1. Deklarację wypełniają płatnicy określeni w art.41 ustawy, jeżeli są obowiązani pobierać zryczałtowany podatek dochodowy od", DekFont, 0, Y)
                DrawString(G, "   dokonywanych wpłat (świadczeń) lub stwianych do dyspozycji podatnika pieniędzy lub wartości pieniężnych oraz spółdzielnie", DekFont, 0, Y)
                DrawString(G, "   pobierające zryczałtowany podatek dochodowy stosownie do postanowień art.18 ustawy z dnia 12 listopada 2003 r. o zmianie ", DekFont, 0, Y)
                DrawString(G, "   ustawy o podatku dochodowym od osób fizycznych oraz niektórych innych ustaw (Dz.U. Nr 202,poz.1956 z poźń.zm.)", DekFont, 0, Y)
                DrawString(G, "2. Kwoty zryczałtowanego podatku wykazywane w wierszach 5-9 i 13 należy obliczać z uwzględnieniem postanowień", DekFont, 0, Y)
                DrawString(G, "   umów o unikaniu podwójnego opodatkowania.", DekFont, 0, Y)
                ' This inner choice rereads DeklaracjaWersja inside the Case 1, 2 branch, so only
                ' 1 and 2 can reach it.
                Select Case DeklaracjaWersja
                    Case 1
                        DrawString(G, "3. Kwoty podatku i wynagrodzenia przysługujące płatnikom z tytułu terminowego wpłacenia podatku dochodowego , zgodnie z art.63 Ordynacji", DekFont, 0, Y)
                        DrawString(G, "   podatkowej zaokrągla się do pełnych złotych.", DekFont, 0, Y)
                    Case 2
                        DrawString(G, "3. Kwoty podatku i wynagrodzenia przysługujące płatnikom z tytułu terminowego wpłacenia podatku dochodowego zaokrągla się zgodnie ", DekFont, 0, Y)
                        DrawString(G, "   z art.63 Ordynacji podatkowej", DekFont, 0, Y)
                End Select
                DrawString(G, "4. Ilekroć w informacji jest mowa o Ordynacji podatkowej - oznacza to ustawę z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz.U. z 2005 nr 8,", DekFont, 0, Y)
            Case 3
                DrawString(G, "1. Deklarację wypełniają płatnicy określeni w art.41 ustawy, jeżeli są obowiązani pobierać zryczałtowany podatek dochodowy od", DekFont, 0, Y)
                DrawString(G, "   dokonywanych wypłat (świadczeń) lub stwianych do dyspozycji podatnika lub posiadacza rachunku zbiorczego, pieniędzy lub ", DekFont, 0, Y)
                DrawString(G, "   wartości pieniężnych oraz spółdzielnie pobierające zryczałtowany podatek dochodowy stosownie do postanowień art.18 ustawy ", DekFont, 0, Y)
                DrawString(G, "   z dnia 12 listopada 2003 r. o zmianie ustawy o podatku dochodowym od osób fizycznych oraz niektórych innych ustaw (Dz.U. Nr 202,poz.1956 z poźń.zm.)", DekFont, 0, Y)
                DrawString(G, "2. Kwoty zryczałtowanego podatku wykazywane w wierszach 5-9 i 13 należy obliczać z uwzględnieniem postanowień", DekFont, 0, Y)
                DrawString(G, "   umów o unikaniu podwójnego opodatkowania.", DekFont, 0, Y)
                DrawString(G, "3. Kwoty podatku i wynagrodzenia przysługujące płatnikom z tytułu terminowego wpłacenia podatku dochodowego zaokrągla się zgodnie ", DekFont, 0, Y)
                DrawString(G, "   z art.63 Ordynacji podatkowej", DekFont, 0, Y)
                DrawString(G, "4. Ilekroć w deklaracji jest mowa o Ordynacji podatkowej - oznacza to ustawę z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz.U. z 2012, poz.749 z pozn. zm.)", DekFont, 0, Y)
            Case 4
                DrawString(G, "1. Deklarację wypełniają płatnicy określeni w art.41 ustawy, jeżeli są obowiązani pobierać zryczałtowany podatek dochodowy od", DekFont, 0, Y)
                DrawString(G, "   dokonywanych wypłat (świadczeń) lub stwianych do dyspozycji podatnika lub posiadacza rachunku zbiorczego, pieniędzy lub ", DekFont, 0, Y)
                DrawString(G, "   wartości pieniężnych oraz spółdzielnie pobierające zryczałtowany podatek dochodowy stosownie do postanowień art.18 ustawy ", DekFont, 0, Y)
                DrawString(G, "   z dnia 12 listopada 2003 r. o zmianie ustawy o podatku dochodowym od osób fizycznych oraz niektórych innych ustaw (Dz.U. Nr 202,poz.1956 z poźń.zm.)", DekFont, 0, Y)
                DrawString(G, "2. Kwoty zryczałtowanego podatku wykazywane w wierszach 5-9 i 13 należy obliczać z uwzględnieniem postanowień", DekFont, 0, Y)
                DrawString(G, "   umów o unikaniu podwójnego opodatkowania.", DekFont, 0, Y)
                DrawString(G, "3. Kwoty podatku i wynagrodzenia przysługujące płatnikom z tytułu terminowego wpłacenia podatku dochodowego zaokrągla się zgodnie ", DekFont, 0, Y)
                DrawString(G, "   z art.63 Ordynacji podatkowej", DekFont, 0, Y)
                DrawString(G, "4. Ilekroć w deklaracji jest mowa o urzędzie skarbowym - oznacza to właściwy dla płatnika urząd skarbowy, o którym mowa w przepisach ustawy.", DekFont, 0, Y)
            Case 5
                DrawString(G, "1. Deklarację wypełniają płatnicy określeni w art.41 ustawy, jeżeli są obowiązani pobierać zryczałtowany podatek dochodowy od", DekFont, 0, Y)
                DrawString(G, "   dokonywanych wypłat (świadczeń) lub stwianych do dyspozycji podatnika lub posiadacza rachunku zbiorczego, pieniędzy lub ", DekFont, 0, Y)
                DrawString(G, "   wartości pieniężnych oraz spółdzielnie pobierające zryczałtowany podatek dochodowy stosownie do postanowień art.18 ustawy ", DekFont, 0, Y)
                DrawString(G, "   z dnia 12 listopada 2003 r. o zmianie ustawy o podatku dochodowym od osób fizycznych oraz niektórych innych ustaw (Dz.U. Nr 202,poz.1956 z poźń.zm.)", DekFont, 0, Y)
                ' Version 5 cites rows 6-10 and 14 instead of 5-9 and 13, matching the row it
                ' inserts at position 5.
                DrawString(G, "2. Kwoty zryczałtowanego podatku wykazywanego w wierszach 6-10 i 14 należy obliczać z uwzględnieniem postanowień umów", DekFont, 0, Y)
                DrawString(G, "   o unikaniu podwójnego opodatkowania.", DekFont, 0, Y)
                DrawString(G, "3. Kwoty podatku i wynagrodzenia przysługujące płatnikom z tytułu terminowego wpłacenia podatku dochodowego zaokrągla się zgodnie ", DekFont, 0, Y)
                DrawString(G, "   z art.63 Ordynacji podatkowej", DekFont, 0, Y)
                DrawString(G, "4. Ilekroć w deklaracji jest mowa o urzędzie skarbowym - oznacza to właściwy dla płatnika urząd skarbowy, o którym mowa w przepisach ustawy.", DekFont, 0, Y)
        End Select
        ' Footer for the last page, the same as on the other three pages.
        Dek_Numer(G, "8AR", DeklaracjaWersja)
    End Sub

End Class
