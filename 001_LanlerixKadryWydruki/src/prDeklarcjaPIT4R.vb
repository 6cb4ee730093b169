' Draws a four-page PIT-4R annual declaration onto a Graphics surface, one DekPage override per
' page, using drawing helpers, Parameters lookups and DeklaracjaWersja from the prDeklaracje base.
' _nsCols and _nsColWidth are filled only in PageInit, so the month grid is laid out correctly
' only after it has run. The Sekcja helpers then draw each numbered row of monthly amounts on that
' grid, reading each value under the key "P" plus its field number. Every block helper takes Y by
' reference and moves it past what it drew, so each page stacks its blocks top to bottom. Versions
' 2–3 and 4–5 differ in wording and in which page a section falls on, and from section 1 onward
' version 4–5 field numbers are ten lower. The grid heights live in fields that pages change
' temporarily, so the page last drawn affects the next.
Imports System.Drawing
Imports System.Windows.Forms
''' <summary>
''' The _ns fields are mutable layout state shared by all grid helpers. A helper or page that
''' changes a height is expected to put it back before the next section relies on it.
''' </summary>
Public Class prDeklarcjaPIT4R
    Inherits prDeklaracje

    ''' <summary>
    ''' Column edges for a layout of four columns ending at PageWidth, recomputed in PageInit.
    ''' </summary>
    Private cols(4) As Integer
    ''' <summary>
    ''' Chooses which cells of a month grid are painted white below the month-number strip, while
    ''' the rest keeps the light fill. Wszystko whitens both rows across all six columns. Part1_4
    ''' whitens only the first four cells of the first row. Part3_12 whitens the first row from the
    ''' third column onward and the whole second row.
    ''' </summary>
    Private Enum _enNSWypelnienieBiale
        Wszystko = 0
        Part1_4 = 1
        Part3_12 = 2
    End Enum
    ''' <summary>
    ''' Height of the title band above the month grid. Pages raise it to Scale(20) for sections that
    ''' need room for a note and lower it to Scale(10) afterwards, so the value in force depends on
    ''' which page set it last.
    ''' </summary>
    Private _nsHeaderHeight As Integer = Scale(10)
    ''' <summary>
    ''' Height of one month row, which holds six months. Sekcja1 raises it to Scale(20) while
    ''' drawing and resets it to Scale(15) on exit, and every other helper reads the current value.
    ''' </summary>
    Private _nsBasicHeight As Integer = Scale(15)
    ''' <summary>
    ''' Eight vertical edges: 0, the right edge of the label column, five inner month-column edges,
    ''' and PageWidth.
    ''' </summary>
    Private _nsCols(7) As Integer
    ''' <summary>
    ''' Height of the strip at the top of each month row that holds the roman numeral and the field
    ''' number.
    ''' </summary>
    Private _nsHeaderMies As Integer = Scale(4)
    ''' <summary>
    ''' Width of one month column, computed in PageInit and zero until then.
    ''' </summary>
    Private _nsColWidth As Integer = 0
    ''' <summary>
    ''' Height of one of the two sub-rows that Sekcja1 cuts each month row into below the month
    ''' strip. Only Sekcja1 sets it, and SekcjaDrawValue2 reads it.
    ''' </summary>
    Private _nsBasicHeight2 As Integer
    Sub New()
        ' Four pages, matching the DekPage1 to DekPage4 overrides.
        Me.MaxPage = 4
    End Sub

    ''' <summary>
    ''' Runs the base setup first, then derives both column sets from PageWidth and Scale.
    ''' </summary>
    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        MyBase.PageInit(g)
        cols(0) = 0
        cols(1) = cols(0) + Scale(100)
        cols(2) = cols(1) + Scale(18)
        cols(3) = cols(2) + Scale(28)
        cols(4) = PageWidth

        _nsCols(0) = 0
        _nsCols(1) = Scale(38)
        ' The space right of the label column is split into six equal month columns. With
        ' PageWidth 800 and Scale(38) giving 38, the width is 762 / 6 = 127 and the edges run 38,
        ' 165, 292, 419, 546, 673. The Double quotient is rounded when it is stored in the
        ' Integer.
        _nsColWidth = (PageWidth - _nsCols(1)) / 6
        _nsCols(2) = _nsCols(1) + _nsColWidth
        _nsCols(3) = _nsCols(2) + _nsColWidth
        _nsCols(4) = _nsCols(3) + _nsColWidth
        _nsCols(5) = _nsCols(4) + _nsColWidth
        _nsCols(6) = _nsCols(5) + _nsColWidth
        ' The last edge is pinned to PageWidth rather than _nsCols(6) + _nsColWidth. Any rounding
        ' remainder therefore goes to the sixth month column, and the grid always closes at the
        ' page edge.
        _nsCols(7) = PageWidth
    End Sub
    ''' <summary>
    ''' Draws the section C banner, a light band with a two-line bold title, then moves Y below it.
    ''' </summary>
    Private Sub Dek_C(ByVal G As Graphics, ByRef Y As Integer)
        ' The banner height is 40 units and does not go through Scale, unlike the grid heights.
        Dim RectHeight As Integer = 40
        With G
            Dim R As New Rectangle(0, Y, PageWidth, RectHeight)
            ' The fill is painted before the outline so the border stays on top. With
            ' WydrukBezWypelnien set, only the outline and text are drawn.
            If Not WydrukBezWypelnien Then DekWypelnij(G, ColorWypelnieniaJasnego, R)
            .DrawRectangle(DekPen, R)
            DekDrawString(G, "C. WYKAZ NALEŻNYCH ZALICZEK NA PODATEK DOCHODOWY ZA POSZCZEGÓLNE", _
            DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
            DekDrawString(G, "      MIESIĄCE ROKU PODATKOWEGO   4)", _
            DekFontNaglowekB, 2, Y + 20, HorizontalAlignment.Left)
            Y = Y + RectHeight
        End With
    End Sub
    ''' <summary>
    ''' Draws a titled section with one free-text field: a header line, then a box seven
    ''' DekRamkaHeight lines tall, indented by DekRamkaLeft. StartNumer is printed as the box label,
    ''' and that field's value is drawn inside the box. Y advances by eight frame heights, for
    ''' example 160 when DekRamkaHeight is 20.
    ''' </summary>
    Private Sub Dek_D(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer)
        Dim Lines As Integer = 7
        With G
            If Not WydrukBezWypelnien Then
                ' The outer light area covers the header line plus the box, and the white fill
                ' then paints over just the box part.
                DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, (1 + Lines) * DekRamkaHeight)
                DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, Lines * DekRamkaHeight)
            End If
            .DrawRectangle(DekPen, 0, Y, PageWidth, (1 + Lines) * DekRamkaHeight)
            .DrawRectangle(DekPen, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, Lines * DekRamkaHeight)
            DekDrawString(G, Litera & ". WYJAŚNIENIA DOTYCZĄCE WPŁATY", DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)
            DekDrawString(G, StartNumer & ". Wyjaśnienie różnicy między kwotą pobranego podatku a kwotą wpłaconego podatku", _
            DekRamkaLeft, Y + DekRamkaHeight, HorizontalAlignment.Left)
            Dim Rect As New Rectangle(DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, Lines * DekRamkaHeight)
            ' The value is drawn into the same rectangle as the white box and its outline.
            DekDrawValue(G, StartNumer, Rect)
            Y = Y + (1 + Lines) * DekRamkaHeight
        End With
    End Sub
    ''' <summary>
    ''' Draws the empty frame shared by all month sections: a title band of _nsHeaderHeight and two
    ''' month rows of _nsBasicHeight. The left label cell spans both rows, and each month cell
    ''' starts with a strip of _nsHeaderMies. It does not move Y, so callers advance it themselves.
    ''' With heights scaled 1:1 the block is 10 + 15 * 2 = 40 tall.
    ''' </summary>
    Private Sub SzkieletPodstawowy(ByVal G As Graphics, ByRef Y As Integer, _
                                   Optional ByVal RodzajWypelnieniaJasnego As _enNSWypelnienieBiale = _enNSWypelnienieBiale.Wszystko)
        Dim H As Integer = _nsHeaderHeight + (_nsBasicHeight * 2)
        With G
            Dim R As New Rectangle(0, Y, _nsCols(7), H)
            If Not WydrukBezWypelnien Then
                ' The whole block is painted light first, then the white areas chosen by
                ' RodzajWypelnieniaJasnego are painted over it. White areas start below the month
                ' strip, so numerals keep the light background. The Using block disposes both
                ' brushes.
                Using JasnyBrush As New SolidBrush(ColorWypelnieniaJasnego), BialyBrush As New SolidBrush(Color.White)
                    .FillRectangle(JasnyBrush, R)
                    Select Case RodzajWypelnieniaJasnego
                        Case _enNSWypelnienieBiale.Wszystko
                            Dim R2 As New Rectangle(_nsCols(1), Y + _nsHeaderHeight + _nsHeaderMies, _nsCols(7) - _nsCols(1), _nsBasicHeight - _nsHeaderMies)
                            .FillRectangle(BialyBrush, R2)
                            ' Offset moves the same white rectangle down exactly one row, covering
                            ' the second row's cells.
                            R2.Offset(0, _nsBasicHeight)
                            .FillRectangle(BialyBrush, R2)
                        Case _enNSWypelnienieBiale.Part1_4
                            ' The width runs from the first to the fifth edge, which covers the
                            ' first four month cells of row one.
                            Dim R2 As New Rectangle(_nsCols(1), Y + _nsHeaderHeight + _nsHeaderMies, _nsCols(5) - _nsCols(1), _nsBasicHeight - _nsHeaderMies)
                            .FillRectangle(BialyBrush, R2)
                        Case _enNSWypelnienieBiale.Part3_12
                            Dim R2 As New Rectangle(_nsCols(3), Y + _nsHeaderHeight + _nsHeaderMies, _nsCols(7) - _nsCols(3), _nsBasicHeight - _nsHeaderMies)
                            .FillRectangle(BialyBrush, R2)
                            ' A second rectangle whitens all six cells of row two, below its
                            ' strip.
                            R2 = New Rectangle(_nsCols(1), Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight, _nsCols(7) - _nsCols(1), _nsBasicHeight - _nsHeaderMies)
                            .FillRectangle(BialyBrush, R2)
                    End Select
                End Using
            End If
            .DrawRectangle(DekPen, R)
            ' The full-width line closes the title band.
            .DrawLine(DekPen, 0, Y + _nsHeaderHeight, _nsCols(7), Y + _nsHeaderHeight)
            ' This row divider starts at _nsCols(1), so the label cell stays one undivided cell
            ' across both rows.
            .DrawLine(DekPen, _nsCols(1), Y + _nsHeaderHeight + _nsBasicHeight, _nsCols(7), Y + _nsHeaderHeight + _nsBasicHeight)
            ' Inner edges 1 to 6 run from the bottom of the title band to the bottom of the block.
            ' Edges 0 and 7 are supplied by the outline rectangle.
            For t As Integer = 1 To 6
                .DrawLine(DekPen, _nsCols(t), Y + _nsHeaderHeight, _nsCols(t), Y + H)

            Next
            ' These two lines close the month-number strip at the top of each row.
            .DrawLine(DekPen, _nsCols(1), Y + _nsHeaderHeight + _nsHeaderMies, _nsCols(7), Y + _nsHeaderHeight + _nsHeaderMies)
            .DrawLine(DekPen, _nsCols(1), Y + _nsHeaderHeight + _nsBasicHeight + _nsHeaderMies, _nsCols(7), Y + _nsHeaderHeight + _nsBasicHeight + _nsHeaderMies)

            Dim arrStr() As String = {"I", "II", "III", "IV", "V", "VI", "VII", "VIII", "IX", "X", "XI", "XII"}

            ' Row one gets numerals I–VI, and row two gets VII–XII because arrStr(tt + 5) picks
            ' indices 6 to 11. Each numeral is centred in its column. For example, column 1 with
            ' edges 38 and 165 is centred at 38 + 127 / 2.
            For tt As Integer = 1 To 6
                DrawString(G, arrStr(tt - 1), Fonts(enStandardFont.Tekst6), _nsCols(tt) + ((_nsCols(tt + 1) - _nsCols(tt)) / 2), Y + _nsHeaderHeight, HorizontalAlignment.Center)
                DrawString(G, arrStr(tt + 5), Fonts(enStandardFont.Tekst6), _nsCols(tt) + ((_nsCols(tt + 1) - _nsCols(tt)) / 2), Y + _nsHeaderHeight + _nsBasicHeight, HorizontalAlignment.Center)
            Next
        End With
    End Sub
    ''' <summary>
    ''' Draws a standard section of twelve monthly fields. Row one holds Numer to Numer + 5 for
    ''' months I–VI, and row two holds Numer + 6 to Numer + 11 for VII–XII. For Numer 45 that gives
    ''' 45–50 and 51–56, so the next section starts at 57, which is how the pages number consecutive
    ''' calls. Y ends below the block.
    ''' </summary>
    Private Sub Sekcja(ByVal g As Graphics, ByRef Y As Integer, ByVal Numer As Integer, ByVal NaglowekStr As String, _
                       ByVal Naglowek2Str As String, _
                       Optional ByVal RodzajWypelnieniaJasnego As _enNSWypelnienieBiale = _enNSWypelnienieBiale.Wszystko)

        SzkieletPodstawowy(g, Y, RodzajWypelnieniaJasnego)

        ' The title wraps inside the title band, and the row label goes into the second-row part
        ' of the label cell.
        DrawStringWrap(g, NaglowekStr, DekFontNaglowekB, DekBrush, New Rectangle(0, Y, _nsCols(7), _nsHeaderHeight), 1, -1)
        DrawStringWrap(g, Naglowek2Str, Fonts(enStandardFont.Tekst8B), DekBrush, New Rectangle(10, Y + _nsHeaderHeight + _nsBasicHeight, _nsCols(1) - 10, _nsBasicHeight), 1, -1)
        For t As Integer = 1 To 6
            ' The field number sits at the top left of the cell inside the month strip, and
            ' SekcjaDrawValue puts the value at the bottom right, so the two sit at opposite
            ' corners.
            DrawString(g, Numer + t - 1 & ".", Fonts(enStandardFont.Tekst6), _nsCols(t) + 1, Y + _nsHeaderHeight + _nsHeaderMies, HorizontalAlignment.Left)
            DrawString(g, Numer + t + 5 & ".", Fonts(enStandardFont.Tekst6), _nsCols(t) + 1, Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight, HorizontalAlignment.Left)
            ' Column indices 7 to 12 tell SekcjaDrawValue to use the second row.
            SekcjaDrawValue(g, Y, Numer + t - 1, t)
            SekcjaDrawValue(g, Y, Numer + t + 5, t + 6)
        Next
        ' Advances by the same height SzkieletPodstawowy drew, using the current field values.
        Y = Y + _nsHeaderHeight + (_nsBasicHeight * 2)
    End Sub
    ''' <summary>
    ''' Draws section 1, where each month has two amounts, so every month row is cut into two
    ''' labelled sub-rows, giving 24 fields. For column t, row one holds Numer + t - 1 and Numer + t
    ''' + 5, and row two holds Numer + t + 11 and Numer + t + 17. Numer 9 covers 9–32, so the next
    ''' section starts at 33. Numer 19 covers 19–42, with the next section at 43.
    ''' </summary>
    Private Sub Sekcja1(ByVal g As Graphics, ByRef Y As Integer, ByVal Numer As Integer, ByVal NaglowekStr As String, _
               ByVal Naglowek2Str As String, _
               Optional ByVal RodzajWypelnieniaJasnego As _enNSWypelnienieBiale = _enNSWypelnienieBiale.Wszystko)

        ' The row height is raised before the skeleton is drawn, so the grid, the sub-row lines
        ' and the value boxes all use the taller row. With Scale(20) = 20 and a strip of 4, each
        ' sub-row is (20 - 4) / 2 = 8.
        _nsBasicHeight = Scale(20)
        _nsBasicHeight2 = (_nsBasicHeight - _nsHeaderMies) / 2

        SzkieletPodstawowy(g, Y, RodzajWypelnieniaJasnego)

        DrawStringWrap(g, NaglowekStr, DekFontNaglowekB, DekBrush, New Rectangle(0, Y, _nsCols(7), _nsHeaderHeight), 1, -1)
        ' Four fixed labels go into the label cell, one per sub-row. The second-row labels are
        ' offset by one full _nsBasicHeight.
        DrawStringWrap(g, "Liczba podatników", Fonts(enStandardFont.Tekst8B), DekBrush, New Rectangle(10, Y + _nsHeaderHeight, _nsCols(1) - 10, _nsBasicHeight2), 1, -1)
        DrawStringWrap(g, "Należne zaliczki", Fonts(enStandardFont.Tekst8B), DekBrush, New Rectangle(10, Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight2, _nsCols(1) - 10, _nsBasicHeight2), 1, -1)

        DrawStringWrap(g, "Liczba podatników", Fonts(enStandardFont.Tekst8B), DekBrush, New Rectangle(10, Y + _nsHeaderHeight + _nsBasicHeight, _nsCols(1) - 10, _nsBasicHeight2), 1, -1)
        DrawStringWrap(g, "Należne zaliczki", Fonts(enStandardFont.Tekst8B), DekBrush, New Rectangle(10, Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight + _nsBasicHeight2, _nsCols(1) - 10, _nsBasicHeight2), 1, -1)

        ' These sub-row dividers start at x = 0, so unlike the plain grid they also cut the label
        ' cell. With header 10, strip 4 and sub-row 8 they fall at Y + 22, Y + 30 and Y + 42. Y +
        ' 30 is the boundary between the two month rows.
        g.DrawLine(DekPen, 0, Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight2, _nsCols(7), Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight2)
        g.DrawLine(DekPen, 0, Y + _nsHeaderHeight + _nsHeaderMies + (_nsBasicHeight2 * 2), _nsCols(7), Y + _nsHeaderHeight + _nsHeaderMies + (_nsBasicHeight2 * 2))
        g.DrawLine(DekPen, 0, Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight + _nsBasicHeight2, _nsCols(7), Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight + _nsBasicHeight2)

        For t As Integer = 1 To 6
            DrawString(g, Numer + t - 1 & ".", Fonts(enStandardFont.Tekst6), _nsCols(t) + 1, Y + _nsHeaderHeight + _nsHeaderMies, HorizontalAlignment.Left)
            DrawString(g, Numer + t + 5 & ".", Fonts(enStandardFont.Tekst6), _nsCols(t) + 1, Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight2, HorizontalAlignment.Left)
            ' Second-row numbers go down two strips and two sub-rows: Y + 10 + 4 + 4 + 16 = Y +
            ' 34, just inside the second month strip that starts at Y + 30.
            DrawString(g, Numer + t + 11 & ".", Fonts(enStandardFont.Tekst6), _nsCols(t) + 1, Y + _nsHeaderHeight + _nsHeaderMies + _nsHeaderMies + (_nsBasicHeight2 * 2), HorizontalAlignment.Left)
            DrawString(g, Numer + t + 17 & ".", Fonts(enStandardFont.Tekst6), _nsCols(t) + 1, Y + _nsHeaderHeight + _nsHeaderMies + _nsHeaderMies + (_nsBasicHeight2 * 3), HorizontalAlignment.Left)

            ' Column indices 1–6, 7–12, 13–18 and 19–24 select the four sub-rows in
            ' SekcjaDrawValue2.
            SekcjaDrawValue2(g, Y, Numer + t - 1, t)
            SekcjaDrawValue2(g, Y, Numer + t + 5, t + 6)
            SekcjaDrawValue2(g, Y, Numer + t + 11, t + 12)
            SekcjaDrawValue2(g, Y, Numer + t + 17, t + 18)


        Next
        ' Y advances by the enlarged row height, so this step must come before the height is put
        ' back.
        Y = Y + _nsHeaderHeight + (_nsBasicHeight * 2)

        ' Restores the standard row height for later sections. _nsBasicHeight2 keeps its value,
        ' but only this method and SekcjaDrawValue2 read it.
        _nsBasicHeight = Scale(15)

    End Sub
    ''' <summary>
    ''' Draws a four-field section in which only months I–IV of row one carry fields Numer to Numer
    ''' + 3, so the next section starts at Numer + 4. The fill is fixed to Part1_4, which leaves
    ''' just those four cells white while the rest of the grid stays light.
    ''' </summary>
    Private Sub Sekcja6(ByVal g As Graphics, ByRef Y As Integer, ByVal Numer As Integer, ByVal NaglowekStr As String, _
                ByVal Naglowek2Str As String, _
                Optional ByVal RodzajWypelnieniaJasnego As _enNSWypelnienieBiale = _enNSWypelnienieBiale.Wszystko)

        SzkieletPodstawowy(g, Y, _enNSWypelnienieBiale.Part1_4)

        DrawStringWrap(g, NaglowekStr, DekFontNaglowekB, DekBrush, New Rectangle(0, Y, _nsCols(7), _nsHeaderHeight), 1, -1)
        DrawStringWrap(g, Naglowek2Str, Fonts(enStandardFont.Tekst8B), DekBrush, New Rectangle(10, Y + _nsHeaderHeight + _nsBasicHeight, _nsCols(1) - 10, _nsBasicHeight), 1, -1)
        For t As Integer = 1 To 4
            DrawString(g, Numer + t - 1 & ".", Fonts(enStandardFont.Tekst6), _nsCols(t) + 1, Y + _nsHeaderHeight + _nsHeaderMies, HorizontalAlignment.Left)
            SekcjaDrawValue(g, Y, Numer + t - 1, t)
        Next
        Y = Y + _nsHeaderHeight + (_nsBasicHeight * 2)
    End Sub
    ''' <summary>
    ''' Uses the same twelve-field layout as Sekcja, with the fill fixed to Wszystko.
    ''' </summary>
    Private Sub Sekcja7(ByVal g As Graphics, ByRef Y As Integer, ByVal Numer As Integer, ByVal NaglowekStr As String, _
                ByVal Naglowek2Str As String, _
                Optional ByVal RodzajWypelnieniaJasnego As _enNSWypelnienieBiale = _enNSWypelnienieBiale.Wszystko)

        SzkieletPodstawowy(g, Y, _enNSWypelnienieBiale.Wszystko)

        DrawStringWrap(g, NaglowekStr, DekFontNaglowekB, DekBrush, New Rectangle(0, Y, _nsCols(7), _nsHeaderHeight), 1, -1)
        DrawStringWrap(g, Naglowek2Str, Fonts(enStandardFont.Tekst8B), DekBrush, New Rectangle(10, Y + _nsHeaderHeight + _nsBasicHeight, _nsCols(1) - 10, _nsBasicHeight), 1, -1)
        For t As Integer = 1 To 6
            DrawString(g, Numer + t - 1 & ".", Fonts(enStandardFont.Tekst6), _nsCols(t) + 1, Y + _nsHeaderHeight + _nsHeaderMies, HorizontalAlignment.Left)
            DrawString(g, Numer + t + 5 & ".", Fonts(enStandardFont.Tekst6), _nsCols(t) + 1, Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight, HorizontalAlignment.Left)
            SekcjaDrawValue(g, Y, Numer + t - 1, t)
            SekcjaDrawValue(g, Y, Numer + t + 5, t + 6)
        Next
        Y = Y + _nsHeaderHeight + (_nsBasicHeight * 2)
    End Sub
    ''' <summary>
    ''' Draws the value of FieldNumber, looked up under "P" plus the number (for example "P45"), in
    ''' month cell Kolumna 1–12. Indices above 6 fold into row two, so Kolumna 9 becomes column 3
    ''' and y2 moves down one row. The box spans the whole row below the title band, and its
    ''' bottom-right text ends up under the number printed top left.
    ''' </summary>
    Private Sub SekcjaDrawValue(ByVal g As Graphics, ByVal Y As Integer, ByVal FieldNumber As Integer, ByVal Kolumna As Integer)
        Dim str As String = Parameters("P" & FieldNumber, "")
        Dim x As Integer
        Dim y2 As Integer = Y + _nsHeaderHeight

        If Kolumna > 6 Then
            Kolumna = Kolumna - 6
            y2 = y2 + _nsBasicHeight
        End If
        x = _nsCols(Kolumna)

        DrawString(g, str, Fonts(enStandardFont.Tekst8B), DekBrush, New Rectangle(x, y2, _nsColWidth, _nsBasicHeight), ContentAlignment.BottomRight, 0)
    End Sub
    ''' <summary>
    ''' Works like SekcjaDrawValue but for the four sub-rows of Sekcja1, with Kolumna 1–24.
    ''' </summary>
    Private Sub SekcjaDrawValue2(ByVal g As Graphics, ByVal Y As Integer, ByVal FieldNumber As Integer, ByVal Kolumna As Integer)
        Dim str As String = Parameters("P" & FieldNumber, "")
        Dim x As Integer
        ' The value box is a whole month row high and bottom-aligned: it starts so that its bottom is the bottom of the first sub-row.
        Dim y2 As Integer = Y + _nsHeaderHeight + _nsHeaderMies + _nsBasicHeight2 - _nsBasicHeight

        ' Cases are tested top to bottom and the first match wins, so the largest threshold must
        ' come first. With header 10, strip 4, sub-row 8 and row 20, the box bottom lands at Y +
        ' 22, Y + 30, Y + 42 or Y + 50. For example, Kolumna 14 becomes column 2 and adds 4 + 16.
        Select Case Kolumna
            Case Is > 18
                Kolumna = Kolumna - 18
                y2 = y2 + _nsHeaderMies + (_nsBasicHeight2 * 3)
            Case Is > 12
                Kolumna = Kolumna - 12
                y2 = y2 + _nsHeaderMies + (_nsBasicHeight2 * 2)
            Case Is > 6
                Kolumna = Kolumna - 6
                y2 = y2 + (_nsBasicHeight2)
        End Select

        ' x comes from the folded column, so all four sub-rows reuse the same six column edges.
        x = _nsCols(Kolumna)


        DrawString(g, str, Fonts(enStandardFont.Tekst8B), DekBrush, New Rectangle(x, y2, _nsColWidth, _nsBasicHeight), ContentAlignment.BottomRight, 0)
    End Sub
    ''' <summary>
    ''' Draws page one: header, title, tax-year box, description table, office and payer blocks, the
    ''' section C banner, the first month sections and the footnotes. Y is passed through each
    ''' block, with small gaps added between them.
    ''' </summary>
    Protected Overrides Sub DekPage1(ByVal G As System.Drawing.Graphics)
        Dim Y As Integer = 0
        Dim XMiejsce As Integer
        Dim itms() As Integer
        Dim lines() As String

        Dek_Header(G, Y, "PIT-4R")

        DrawString(G, "DEKLARACJA ROCZNA O POBRANYCH ZALICZKACH", DekFontNaglowekB, Scale(80), Y, HorizontalAlignment.Center)
        DrawString(G, "NA PODATEK DOCHODOWY", DekFontNaglowekB, Scale(80), Y, HorizontalAlignment.Center)

        Y = Y + 10
        DrawString(G, "za", DekFontNaglowekB, Scale(50), Y + 0, HorizontalAlignment.Left)
        XMiejsce = Scale(60)
        ' The +10 followed by -8 puts the year box 2 units below the Y reached after the title,
        ' with "za" drawn 8 units lower than the box top.
        Y = Y - 8
        G.DrawRectangle(DekPen, XMiejsce, Y, Scale(40), DekRamkaHeight)
        DekDrawString(G, "4. rok", XMiejsce, Y + 0, HorizontalAlignment.Left)
        ' The large value font is used only for the year and is reset straight after, so later
        ' values use the normal font.
        DekFontValue = DekFontValueLarge
        DekDrawValue(G, 4, XMiejsce, Y + 0, ContentAlignment.TopLeft)
        DekFontValue = DekFontValueNormal

        Y = Y + DekRamkaHeight + 8

        ' itms has four entries, one per label, and lines holds the four labels followed by their
        ' four texts.
        itms = {3, 1, 3, 2}
        ' Only versions 2 to 5 assign lines. For any other value, lines is still Nothing when it
        ' is passed to Dek_Description.
        Select Case DeklaracjaWersja
            Case 2, 3
                lines = {"Podstawa prawna", "Składający:", "Termin składania:", "Miejsce składania:", _
                "Art. 38 ust.1a,art.42 ust 1a,art.42e ust.5 ustawy z dnia 26 lipca 1991 r. o podatku dochodowym od osób fizycznych(Dz.U. z 2010r. Nr 51,poz.307 z późniejszymi zmianami), zwanej dalej 'ustawą', art.35a ust.4a ustawy w brzmieniu obowiązujacym przed dniem 26 października 2007 r.  1)", _
                "Płatnik podatku dochodowego od osób fizycznych.", _
                "Do końca stycznia roku następującego po roku podatkowym. W przypadku zaprzestania działalności podatkowej przez płatników o których mowa w art.31 33-25, art.41 i 43e ustawy, przed tym terminem - do dnia zaprzestania tej działalnosci, a w przypadku płatnika, o którym mowa w art.35a ustawy, który zaprzestał poboru zaliczek przed tym terminem - do dnia ustania obowiązku poboru tych zaliczek.", _
                "Urząd skarbowy 2) według miejsca zamieszkania płatnika, a jeżeli płatnik nie jest osobą fizyczną, według siedziby bądź miejsca prowadzenia działalności, gdy płatnik nie posiada siedziby."}
            Case 4, 5
                lines = {"Podstawa prawna", "Składający:", "Termin składania:", "Miejsce składania:", _
                "Art. 38 ust.1a,art.42 ust 1a,art.42e ust.5 ustawy z dnia 26 lipca 1991 r. o podatku dochodowym od osób fizycznych(Dz.U. z 2012r. poz.361 z późniejszymi zmianami), zwanej dalej 'ustawą', art.35a ust.4a ustawy w brzmieniu obowiązujacym przed dniem 26 października 2007 r.  1)", _
                "Płatnik podatku dochodowego od osób fizycznych.", _
                "Do końca stycznia roku następującego po roku podatkowym. W przypadku zaprzestania działalności przez płatników o których mowa w art.31 33-35, art.41 i 43e ustawy, przed tym terminem - do dnia zaprzestania tej działalnosci, a w przypadku płatnika, o którym mowa w art.35a ustawy 1), który zaprzestał poboru zaliczek przed tym terminem - do dnia ustania obowiązku poboru tych zaliczek.", _
                "Urząd skarbowy 2) według miejsca zamieszkania płatnika, a jeżeli płatnik nie jest osobą fizyczną, według siedziby bądź miejsca prowadzenia działalności, gdy płatnik nie posiada siedziby."}
        End Select
        Dek_Description(G, Y, lines, itms)

        Y = Y + 5
        Dek_MiejsceCelSkladania(G, Y, 5, "DEKLARACJI", _
        ". Urząd skarbowy do którego adresowana jest deklaracja", "deklaracji", "3)")

        Y = Y + 5
        Select Case DeklaracjaWersja
            Case 2, 3
                Dek_Daneplatnika(G, Y, 7, enDeklaracja.PIT4, "Nazwa pełna, REGON */ Nazwisko, pierwsze imię, data urodzenia**")
            Case 4, 5
                ' Versions 4 and 5 use the Dek_Daneplatnika3 variant, starting at the same field
                ' number 7.
                Dek_Daneplatnika3(G, Y, 7, enDeklaracja.PIT4, "Nazwa pełna, REGON */ Nazwisko, pierwsze imię, data urodzenia**")
        End Select

        Y = Y + 5
        ' Dek_C moves Y down by its fixed 40, so the first grid starts directly below the banner.
        Dek_C(G, Y)

        ' Resets the title band height, which DekPage3 and DekPage4 raise to Scale(20), before the
        ' first section on this page.
        _nsHeaderHeight = Scale(10)

        ' Versions 4 and 5 fit sections 1 and 2 here with fields 9–32 and 33–44. Versions 2 and 3
        ' start section 1 at 19 and leave section 2 for page two.
        Select Case DeklaracjaWersja
            Case 2, 3

                Sekcja1(G, Y, 19, "1. Zaliczki na podatek obliczone przez płatników, o których mowa w art.31  i art. 42e ust.1 od dochodów wymienionych w tych przepisach", _
                       "", _enNSWypelnienieBiale.Wszystko)

            Case 4, 5
                Sekcja1(G, Y, 9, "1. Zaliczki na podatek obliczone przez płatników, o których mowa w art.31  i art. 42e ust.1 od dochodów wymienionych w tych przepisach", _
                      "", _enNSWypelnienieBiale.Wszystko)

                Sekcja(G, Y, 33, "2. Zaliczki na podatek obliczone przez płatników, o których mowa w art.33-35 od dochodów wymienionych w tych przepisach", _
                "Należne zaliczki", _enNSWypelnienieBiale.Wszystko)
        End Select

        Y = Y + 10

        ' Footnote 2 has one wording for versions 2–3, another for 4 and another for 5. Footnote 3
        ' has a version-5 text and a shared text for every other version.
        Select Case DeklaracjaWersja
            Case 2, 3

                DrawString(G, "1) Art.35a ustawy został uchylony z dniem 26 października 2007r. ustawą z dnia 24 sierpnia 2007 r. o zmianie ustawy o promocji zatrudnienia i instytucjach rynku pracy oraz", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "   o zmianie niektórych ustaw (Dz.U.Nr 176, poz.1243). Uchylony przepis na mocy art.7 ust.7 powołanej ustawy ma zastosowanie do płatników do czasu", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "   obowiązywania umowy aktywizacyjnej zawartej przed dniem 26 października 2007 r.", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "2) Ilekroć jest mowa o urzędzie skarbowym - oznacza to urząd skarbowy, którym kieruje właściwy dla płatnika naczelnik urzędu skarbowego.", DekFont, 0, Y, HorizontalAlignment.Left)

            Case 4
                DrawString(G, "1) Art.35a ustawy został uchylony z dniem 26 października 2007r. ustawą z dnia 24 sierpnia 2007 r. o zmianie ustawy o promocji zatrudnienia i instytucjach rynku pracy oraz", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "   o zmianie niektórych ustaw (Dz.U.Nr 176, poz.1243). Uchylony przepis na mocy art.7 ust.7 powołanej ustawy ma zastosowanie do płatników do czasu", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "   obowiązywania umowy aktywizacyjnej zawartej przed dniem 26 października 2007 r.", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "2) Ilekroć w deklaracji jest mowa o urzędzie skarbowym - oznacza to urząd skarbowy, którym kieruje właściwy dla płatnika naczelnik urzędu skarbowego.", DekFont, 0, Y, HorizontalAlignment.Left)

            Case 5
                DrawString(G, "1) Art.35a ustawy został uchylony z dniem 26 października 2007r. ustawą z dnia 24 sierpnia 2007 r. o zmianie ustawy o promocji zatrudnienia i instytucjach rynku pracy oraz", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "   o zmianie niektórych ustaw (Dz.U.Nr 176, poz.1243). Uchylony przepis na mocy art.7 ust.7 powołanej ustawy ma zastosowanie do płatników do czasu", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "   obowiązywania umowy aktywizacyjnej zawartej przed dniem 26 października 2007 r.", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "2) Ilekroć w deklaracji jest mowa o urzędzie skarbowym - oznacza to właściwy dla płatnika urząd skarbowy, o którym mowa w przepisach ustawy.", DekFont, 0, Y, HorizontalAlignment.Left)
        End Select

        Select Case Me.DeklaracjaWersja
            Case 5
                DrawString(G, "3) Zgodnie z art. 81 ustawy z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz. U. z 2012 r. poz. 749, z późn. zm.), zwanej dalej 'Ordynacją podatkową'", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "   płatnik może skorygować złożoną deklarację przez złożenie deklaracji korygującej wraz z dołączonym pisemnym uzasadnieniem przyczyn korekty.", DekFont, 0, Y, HorizontalAlignment.Left)
            Case Else
                DrawString(G, "3) Zgodnie z art.81 ordynacji podatkowej, płatnik może skorygować złożoną deklarację poprzez złożenie deklaracji korygującej wraz z dołączonym", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "   pisemnym uzasadnieniem przyczyn korekty", DekFont, 0, Y, HorizontalAlignment.Left)
        End Select


        DrawString(G, "4) Zaliczki na podatek, pomniejszone o składki na ubezpieczenie zdrowotne zgodnie z przepisami ustawy.", DekFont, 0, Y, HorizontalAlignment.Left)

        ' Each page ends by stamping the form code and version through Dek_Numer.
        Dek_Numer(G, "4R", DeklaracjaWersja)
    End Sub
    ''' <summary>
    ''' Continues the month sections. Versions 2–3 draw sections 2–7 on fields 43–106, with section
    ''' 6 taking only 91–94. Versions 4–5 draw sections 3–8 on fields 45–108, with section 6 taking
    ''' 81–84. This page does not set _nsHeaderHeight and uses whatever value is current.
    ''' </summary>
    Protected Overrides Sub DekPage2(ByVal G As System.Drawing.Graphics)
        Dim Y As Integer = 0

        Select Case DeklaracjaWersja
            Case 2, 3
                Sekcja(G, Y, 43, "2. Zaliczki na podatek obliczone przez płatników, o których mowa w art.33-35 od dochodów wymienionych w tych przepisach", _
                      "Należne zaliczki", _enNSWypelnienieBiale.Wszystko)
                Sekcja(G, Y, 55, "3. Suma należnych zaliczek za poszczególne miesiace roku podatkowego wykazanych w wierszach 1 i 2", _
                    "Suma należnych zaliczek", _enNSWypelnienieBiale.Wszystko)
                Sekcja(G, Y, 67, "4. Zaliczki na podatek, których pobór został ograniczony na podstawie art32 ust.  2 ustawy", _
                   "Kwoty zaliczek", _enNSWypelnienieBiale.Wszystko)
                Sekcja(G, Y, 79, "5. Zaliczki które przypadały do pobrania w związku z ograniczeniem poboru zaliczek w poprzednich miesiącach na podstawie art.32 ust.2 ustawy", _
                 "Kwoty zaliczek", _enNSWypelnienieBiale.Wszystko)
                Sekcja6(G, Y, 91, "6. Dodatkowo pobrany podatek wynikający z rozliczenia za rok ubiegły", _
                        "Kwoty podatku", _enNSWypelnienieBiale.Wszystko)
                Sekcja7(G, Y, 95, "7. Nadpłaty wynikające z rozliczenia za rok ubiegły oraz zwrot nadpłat w gotówce zaliczone na poczet naleznej zaliczki", _
                   "Kwota nadpłaty zaliczonej oraz zwróconej w gotówce", _enNSWypelnienieBiale.Wszystko)
            Case 4, 5
                Sekcja(G, Y, 45, "3. Suma należnych zaliczek za poszczególne miesiace roku podatkowego wykazanych w wierszach 1 i 2", _
                    "Suma należnych zaliczek", _enNSWypelnienieBiale.Wszystko)
                Sekcja(G, Y, 57, "4. Zaliczki na podatek, których pobór został ograniczony na podstawie art32 ust.  2 ustawy", _
                   "Kwoty zaliczek", _enNSWypelnienieBiale.Wszystko)
                Sekcja(G, Y, 69, "5. Zaliczki które przypadały do pobrania w związku z ograniczeniem poboru zaliczek w poprzednich miesiącach na podstawie art.32 ust.2 ustawy", _
                 "Kwoty zaliczek", _enNSWypelnienieBiale.Wszystko)
                Sekcja6(G, Y, 81, "6. Dodatkowo pobrany podatek wynikający z rozliczenia za rok ubiegły", _
                        "Kwoty podatku", _enNSWypelnienieBiale.Wszystko)
                Sekcja7(G, Y, 85, "7. Nadpłaty wynikające z rozliczenia za rok ubiegły oraz zwrot nadpłat w gotówce zaliczone na poczet naleznej zaliczki", _
                   "Kwota nadpłaty zaliczonej oraz zwróconej w gotówce", _enNSWypelnienieBiale.Wszystko)
                Sekcja(G, Y, 97, "8. Pobrany podatek, przekazany na PFRON oraz zakładowy fundusz rehabilitacji osób niepełnosprawych albo zakładowy fundusz aktywności", _
                   "Kwoty podatku", _enNSWypelnienieBiale.Wszystko)
        End Select


        Dek_Numer(G, "4R", DeklaracjaWersja)
    End Sub
    ''' <summary>
    ''' Versions 2–3 draw section 8 here at 107 (with two title wordings), then sections 9–12 at
    ''' 119, 131, 143 and 155. Versions 4–5 start with section 9 at 109 and add 10–13 at 121, 133,
    ''' 145 and 157, so their section 13 ends at field 168.
    ''' </summary>
    Protected Overrides Sub DekPage3(ByVal G As System.Drawing.Graphics)
        Dim Y As Integer = 0
        Dim YY As Integer
        Select Case DeklaracjaWersja
            Case 2
                Sekcja(G, Y, 107, "8. Pobrany podatek, przekazany na PFRON oraz zakładowy fundusz rehabilitacji osób niepełnosprawych", _
                 "Kwoty podatku", _enNSWypelnienieBiale.Wszystko)
            Case 3
                Sekcja(G, Y, 107, "8. Pobrany podatek, przekazany na PFRON oraz zakładowy fundusz rehabilitacji osób niepełnosprawych albo zakładowy fundusz aktywności", _
                "Kwoty podatku", _enNSWypelnienieBiale.Wszystko)
        End Select

        Select Case DeklaracjaWersja
            Case 2, 3
                Sekcja(G, Y, 119, "9. Zaliczki na podatek pobrane od świadczeń z tytułu działalności określonej w art.13 ustawy pkt.2 i 4-9 oraz art.18 ustawy 4)", _
                "Kwoty zaliczek", _enNSWypelnienieBiale.Wszystko)
                Sekcja(G, Y, 131, "10. Zaliczki na podatek pobrane od należności wynikającej z umowy aktywizacyjnej 4)", _
                "Kwoty zaliczek", _enNSWypelnienieBiale.Wszystko)
            Case 4, 5
                Sekcja(G, Y, 109, "9. Zaliczki na podatek pobrane od świadczeń z tytułu działalności określonej w art.13 ustawy pkt.2 i 4-9 oraz art.18 ustawy", _
               "Kwoty zaliczek", _enNSWypelnienieBiale.Wszystko)
                Sekcja(G, Y, 121, "10. Zaliczki na podatek pobrane od innych należności, w tym wynikających z umowy aktywizacyjnej", _
                "Kwoty zaliczek", _enNSWypelnienieBiale.Wszystko)
        End Select
        ' YY keeps the top of section 11 because Sekcja moves Y past the block, and the
        ' instruction note is placed relative to that top.
        YY = Y
        ' Section 11 gets a taller title band for its instruction note, and the band is put back
        ' to Scale(10) before section 12.
        _nsHeaderHeight = Scale(20)
        Select Case DeklaracjaWersja
            Case 2, 3

                Sekcja(G, Y, 143, "11. Pobrany podatek do przekazania do urzędu skarbowego za poszczególne miesiące roku podatkowego", _
                "Kwoty podatku", _enNSWypelnienieBiale.Wszystko)

                ' The note's offset and height are unscaled 40s, while the band height goes
                ' through Scale.
                DrawStringWrap(G, "Od sumy kwot za poszczególne miesiące z wiersza 3,5,6,9 i 10 należy odjąć sumę kwot z wiersza 4,7 i 8. Jeżeli różnica w danym miesiącu jest liczbą ujemną, należy wpisać zero.", _
          Fonts(enStandardFont.Tekst8), DekBrush, New Rectangle(3, YY + 40, PageWidth - 6, 40), 0, -1)

                _nsHeaderHeight = Scale(10)
                Sekcja(G, Y, 155, "12. Wynagrodzenie z tytułu terminowego wpłacania podatku dochodowego za poszczególne miesiące, zgodnie z art.28 ordynacji podatkowej", _
                     "Kwoty wynagrodzenia", _enNSWypelnienieBiale.Wszystko)
            Case 4, 5
                Sekcja(G, Y, 133, "11. Pobrany podatek do przekazania do urzędu skarbowego za poszczególne miesiące roku podatkowego", _
               "Kwoty podatku", _enNSWypelnienieBiale.Wszystko)


                DrawStringWrap(G, "Od sumy kwot za poszczególne miesiące z wierszy 3,5,6,9 i 10 należy odpowiednio odjąć sumę kwot z wierszy 4, 7 i8. Jeżeli różnica w danym miesiącu jest liczbą ujemną, należy wpisać 0", _
                      Fonts(enStandardFont.Tekst6), DekBrush, New Rectangle(3, YY + 40, PageWidth - 6, 40), 0, -1)


                _nsHeaderHeight = Scale(10)
                Sekcja(G, Y, 145, "12. Wynagrodzenie z tytułu terminowego wpłacania podatku dochodowego za poszczególne miesiące, zgodnie z art.28 ordynacji podatkowej", _
                     "Kwoty wynagrodzenia", _enNSWypelnienieBiale.Wszystko)

                ' Versions 4–5 draw section 13 here with the standard band, and its note is placed
                ' 20 below the section top.
                YY = Y
                Sekcja(G, Y, 157, "13. Należne kwoty do wpłaty za poszczególne miesiące roku podatkowego", _
                     "Kwoty do wpłaty  *)", _enNSWypelnienieBiale.Wszystko)
                DrawStringWrap(G, "Od kwot za poszczególne miesiące z wiersza 11 należy odpowiednio odjąć kwoty z wiersza 12. Jeżeli różnica w danym miesiącu jest liczbą ujemną, należy wpisać 0", _
                   Fonts(enStandardFont.Tekst6), DekBrush, New Rectangle(3, YY + 20, PageWidth - 6, 40), 0, -1)
                _nsHeaderHeight = Scale(10)

        End Select

        Dek_Numer(G, "4R", DeklaracjaWersja)
    End Sub
    ''' <summary>
    ''' Draws section 13 for versions 2–3 (fields 167–178), then blocks D, E and F and the closing
    ''' notes.
    ''' </summary>
    Protected Overrides Sub DekPage4(ByVal G As System.Drawing.Graphics)
        Dim Y As Integer = 0
        Dim YY As Integer
        Dim IdxSekcja As Integer
        YY = Y
        ' The band is raised before the version check. Versions 4 and 5 draw no section here, so
        ' for them the method returns with the band still at Scale(20).
        _nsHeaderHeight = Scale(20)
        IdxSekcja = 167

        Select Case DeklaracjaWersja

            Case 2
                Sekcja(G, Y, IdxSekcja, "13. Kwoty do wpłat", _
                    "Kwoty do wpłaty  *)", _enNSWypelnienieBiale.Wszystko)
                DrawStringWrap(G, "Od kwot za poszczególne miesiące z wiersza 11 należy odpowiednio odjąc kwoty z wiersza 12. jeżeli róznica w danym miesiącu jest liczbą ujemną, należy wpisać zero.", _
                 Fonts(enStandardFont.Tekst8), DekBrush, New Rectangle(3, YY + 40, PageWidth - 6, 40), 0, -1)

                _nsHeaderHeight = Scale(10)

            Case 3
                Sekcja(G, Y, IdxSekcja, "13. Należne kwoty do wpłaty za poszczególne miesiące roku podatkowego", _
                  "Kwoty do wpłaty  *)", _enNSWypelnienieBiale.Wszystko)
                DrawStringWrap(G, "Od kwot za poszczególne miesiące z wiersza 11 należy odpowiednio odjąc kwoty z wiersza 12. jeżeli róznica w danym miesiącu jest liczbą ujemną, należy wpisać zero.", _
                     Fonts(enStandardFont.Tekst8), DekBrush, New Rectangle(3, YY + 40, PageWidth - 6, 40), 0, -1)

                _nsHeaderHeight = Scale(10)

        End Select

        Y = Y + 5
        Select Case DeklaracjaWersja
            Case 2, 3
                IdxSekcja = 179
            Case 4, 5
                IdxSekcja = 169
        End Select
        ' D takes one field (179 or 169). E starts right after it (180 or 170), and F starts three
        ' later (183 or 173).
        Dek_D(G, Y, "D", IdxSekcja)
        Y = Y + 5
        Select Case DeklaracjaWersja
            Case 2, 3
                IdxSekcja = 180
            Case 4, 5
                IdxSekcja = 170
        End Select
        Dek_OswiadczeniePlatnika(G, Y, "E", IdxSekcja, enDeklaracja.PIT4R)

        Y = Y + 5
        Select Case DeklaracjaWersja
            Case 2, 3
                IdxSekcja = 183
            Case 4, 5
                IdxSekcja = 173
        End Select

        Dek_AdnotacjeUS2(G, Y, Scale(40), "F", IdxSekcja)

        Y = Y + 5
        DrawString(G, "*) Pouczenie", DekFont, CInt(PageWidth / 2), Y, HorizontalAlignment.Center)

        ' The quoted ranges 167–178 and 157–168 are exactly the twelve fields of section 13 for
        ' the matching versions, so the text must change together with the section numbering.
        Select Case DeklaracjaWersja
            Case 2, 3
                DrawString(G, "W przypadku niewpłacenia w obowiązującym terminie kwot z poz. od 167 do 178 lub wpłacenia ich w niepełnej wysokości, niniejsza deklaracja", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "stanowi podstawę do wystawienia tytułu wykonawczego, zgodnie z przepisami ustawy z dnia 17 czerwca 1966r. o postępowaniu egzekucyjnym", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "w administracji (Dz.U. z 2005r. nr 299, poz 1954, z późń.zm.", DekFont, 0, Y, HorizontalAlignment.Left)
            Case 4, 5
                DrawString(G, "W przypadku niewpłacenia w obowiązującym terminie kwot z poz. od 157 do 168 lub wpłacenia ich w niepełnej wysokości, niniejsza deklaracja", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "stanowi podstawę do wystawienia tytułu wykonawczego, zgodnie z przepisami ustawy z dnia 17 czerwca 1966r. o postępowaniu egzekucyjnym", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "w administracji (Dz. U. z 2012 r. poz. 1015, z późn. zm", DekFont, 0, Y, HorizontalAlignment.Left)
                ' Versions 4 and 5 add a small gap and one extra line.
                Y = Y + 5
                DrawString(G, "Za uchybienie obowiązkom płatnika grozi odpowiedzialność przewidziana w Kodeksie karnym skarbowym", DekFont, 0, Y, HorizontalAlignment.Left)
        End Select

        DrawString(G, "Objaśnienia", DekFont, CInt(PageWidth / 2), Y, HorizontalAlignment.Center)

        ' No case matches version 5, so it prints no definition line here.
        Select Case DeklaracjaWersja
            Case 2
                DrawString(G, "Ilekroć w informacji jest mowa o Ordynacji podatkowej - oznacza to ustawę z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz.U. z 2005 nr 8,", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, " poz.749 z późn.zm.).", DekFont, 0, Y, HorizontalAlignment.Left)
            Case 3
                DrawString(G, "Ilekroć w deklaracji jest mowa o Ordynacji podatkowej - oznacza to ustawę z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz.U. z 2005 nr 8,", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, " poz.749 z późn.zm.).", DekFont, 0, Y, HorizontalAlignment.Left)
            Case 4
                DrawString(G, "Ilekroć w deklaracji jest mowa o Ordynacji podatkowej - oznacza to ustawę z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz.U. z 2012,", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, " poz.749 z późn.zm.).", DekFont, 0, Y, HorizontalAlignment.Left)
        End Select

        ' Version 5 gets its own wording of the rounding note, and every other version uses the
        ' second text.
        Select Case Me.DeklaracjaWersja
            Case 5
                DrawString(G, "Kwoty podatku i wynagrodzenia przysługującego płatnikom z tytułu terminowego wpłacenia podatku dochodowego, zgodnie z art. 63 Ordynacji", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "podatkowej, zaokrągla się do pełnych złotych.", DekFont, 0, Y, HorizontalAlignment.Left)
            Case Else
                DrawString(G, "Kwoty podatku i wynagrodzenia przysługujące płatnikom z tytułu terminowego wpłacenia podatku dochodowego , zgodnie z art.63 Ordynacji", DekFont, 0, Y, HorizontalAlignment.Left)
                DrawString(G, "podatkowej zaokrągla się do pełnych złotych.", DekFont, 0, Y, HorizontalAlignment.Left)
        End Select


        Dek_Numer(G, "4R", DeklaracjaWersja)
    End Sub
End Class
