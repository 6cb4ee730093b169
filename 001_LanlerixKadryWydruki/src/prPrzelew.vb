' Prints transfer-order forms ("Polecenie przelewu"), either drawing the whole form (frame, cell
' grid, labels and data) or, when wstrzeliwany is 1, printing only the data at offsets meant to
' land inside a form already on the paper. Init copies the parameters into the transfer record and
' the mode fields, then sets orientation, margins and page count. PrintBackground reads
' CurrentPage and calls DPrzelewXY for full forms or DPrzelewXY2 for data only. Both turn layout
' numbers into drawing units through sc. The shared fields FntUSE and DrukForeCOlor are assigned
' before the helpers that read them, so the order of those assignments decides each element's font
' and colour.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Public Class prPrzelew
    Inherits Print
    ''' <summary>
    ''' Transfer data filled once in Init and read by both layouts on every page.
    ''' </summary>
    Dim _przelew As Logic.Place.sPrzelew
    ''' <summary>
    ''' The value 1 selects data-only printing in Init and PrintBackground; DrukProstokat fills
    ''' shapes only when this is exactly 0 and outlines them for any other value.
    ''' </summary>
    Dim _Wstrzeliwany As Integer
    ''' <summary>
    ''' Selects the tax variant, which swaps the labels and adds the identifier, period and
    ''' form-symbol fields and boxes.
    ''' </summary>
    Dim _TypPodatki As Boolean
    ''' <summary>
    ''' Colour of the pen that DrukLinia, DrukLinia1 and DrukLinia2 create; DPrzelewXY sets it to
    ''' black first and to red later, so lines drawn after that switch come out red.
    ''' </summary>
    Dim DrukForeCOlor As Color = Color.Black
    Dim Fnt1 As Font = New Font("COURIER NEW CE", 10, FontStyle.Regular)
    Dim Fnt2 As Font = New Font("COURIER NEW CE", 5, FontStyle.Regular)
    Dim Fnt3 As Font = New Font("COURIER NEW CE", 11, FontStyle.Bold)
    ''' <summary>
    ''' Extra offsets added only by DPrzelewXY2; they are set from parameters only in data-only mode
    ''' and stay 0 otherwise.
    ''' </summary>
    Dim MLeft As Integer = 0
    Dim MTop As Integer = 0
    ''' <summary>
    ''' Blanks per sheet; only the values 2 and 4 change orientation, placement or page count.
    ''' </summary>
    Dim _IloscBlankietow As Integer
    ''' <summary>
    ''' Row geometry: sc(170) = 12 (label strip) and sc(340) = 24 (writing band), so each form row
    ''' is szerpr = 36 units tall.
    ''' </summary>
    Dim szerpsz As Integer = sc(170)
    Dim szerpb As Integer = sc(340)
    ''' <summary>
    ''' Font used by druks, drukts2, drukts2_szer and DrukPionowo, which have no font argument of
    ''' their own; callers set it first.
    ''' </summary>
    Dim FntUSE As Font
    ''' <summary>The transfer is handed on by the transfers form (place.przelewy).</summary>
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"wstrzeliwany"}
    End Function
    Public Overrides Sub Init()
        ' Read before FromHashTable so the mode and blank count are known when the layout is
        ' chosen below.
        _Wstrzeliwany = Parameters("wstrzeliwany", "")
        _TypPodatki = Parameters("typ.podatki", False)
        _IloscBlankietow = Parameters("ilosc.blankietow", 2)

        _przelew.FromHashTable(Parameters)
        ' Data-only mode takes the user offsets and lets the blank count choose orientation; any
        ' other value uses fixed margins, portrait and the full drawn form.
        If _Wstrzeliwany = 1 Then
            MLeft = Scale(Parameters("margin.left", False))
            MTop = Scale(Parameters("margin.top", False))
            ' Two blanks go portrait; any other count, including 4, goes landscape.
            If _IloscBlankietow = 2 Then
                OrientationPortrait = True
            Else
                OrientationPortrait = False
            End If
        Else
            ' Margins are given in hundredths of an inch, in the order left 80, right 20, top 40,
            ' bottom 40.
            Margins = New Drawing.Printing.Margins(80, 20, 40, 40)
            OrientationPortrait = True
        End If


        CalculatePagesMode = enCalculatePagesMode.Fixed
        ' A second page appears only for four blanks drawn in full; it repeats the form with copy
        ' descriptions for the recipient and the ordering party.
        If _IloscBlankietow = 4 And _Wstrzeliwany <> 1 Then
            MaxPage = 2
        Else
            MaxPage = 1
        End If
    End Sub
    Protected Overrides Sub PrintBackground(ByVal g As System.Drawing.Graphics)
        ' Worked values: sc(8330) = 578 and sc(5920) = 411 are the horizontal and vertical steps
        ' between blanks; sc(100) = 7 and sc(7100) = 493 are the tops of the two full forms.
        Dim szerpz As Integer = sc(8330)
        Dim wysp As Integer = sc(5920)
        Dim y1 As Integer = sc(100)
        Dim y2 As Integer = sc(7100)

        Select Case CurrentPage
            Case 1
                If _Wstrzeliwany = 1 Then
                    If _IloscBlankietow = 2 Then
                        ' Two blanks are stacked vertically: one 3 scaled units above yy and one
                        ' 411 units below it.
                        Dim xx As Integer = Scale(34)
                        Dim yy As Integer = Scale(70)
                        DPrzelewXY2(g, xx, yy - Scale(3), _TypPodatki)
                        DPrzelewXY2(g, xx, yy + wysp, _TypPodatki)
                    Else
                        ' Four blanks form a 2×2 grid, using the steps 578 across and 411 down.
                        DPrzelewXY2(g, 0, 0, _TypPodatki)
                        DPrzelewXY2(g, 0, wysp, _TypPodatki)
                        DPrzelewXY2(g, szerpz, 0, _TypPodatki)
                        DPrzelewXY2(g, szerpz, wysp, _TypPodatki)
                    End If
                Else
                    ' The code drawn in the corner box is "06", or "07" for the tax variant. The
                    ' second form starts at 493, below the first one, which ends near 7 + 425.
                    DPrzelewXY(g, 0, y1, "0" & IIf(_TypPodatki, 7, 6), "Odcinek dla banku odbiorcy", _TypPodatki)
                    DPrzelewXY(g, 0, y2, "3" & IIf(_TypPodatki, 7, 6), "Odcinek dla banku zleceniodawcy", _TypPodatki)
                End If
            Case 2
                ' Page 2 only happens in full-drawn mode with four blanks; it repeats both forms
                ' with different side captions.
                DPrzelewXY(g, 0, y1, "0" & IIf(_TypPodatki, 7, 6), "Odcinek dla odbiorcy", _TypPodatki)
                DPrzelewXY(g, 0, y2, "3" & IIf(_TypPodatki, 7, 6), "Odcinek dla zleceniodawcy", _TypPodatki)
        End Select
    End Sub
    ''' <summary>
    ''' Pitch between form rows: 12 + 24 = 36; labels and data are placed at multiples of this.
    ''' </summary>
    Private ReadOnly Property szerpr() As Integer
        Get
            Return szerpsz + szerpb
        End Get
    End Property
    Public Sub DPrzelewXY(ByVal G As Graphics, ByVal x As Long _
                                , ByVal y As Long _
                                , ByVal Litera As String _
                                , ByVal Opis As String _
                                , Optional ByVal TypPodatki As Boolean = False)
        Dim tmpX As Long
        Dim tmpY As Long

        ' Worked values for y = 7: y1 = 432 is the frame bottom, MLEFTZus = 27, MTOPBlank = 10,
        ' and the cell width MRIGHT = 20, giving szer = 27*20 + 2*27 = 594.
        Dim y1 As Integer = y + sc(6123)
        Dim MLEFTZus As Integer = sc(395)
        Dim MTOPBlank As Integer = y + sc(50)
        Dim MRIGHT As Integer = sc(284)
        Dim szer As Integer = MRIGHT * 27 + MLEFTZus + MLEFTZus
        Dim cf As Color = Color.Black
        Dim cf2 As Color = Color.White
        Dim cf3 As Color = Color.Red
        DrukForeCOlor = cf
        FntUSE = Fnt1
        ' With Kwadrat set, DrukLinia draws the outer frame from (x, y) to (szer, y1) in black,
        ' regardless of DrukForeCOlor.
        DrukLinia(G, x, y, szer, y1, True)
        Dim i As Long
        ' Ten label strips, each szerpsz tall and starting every 36 units; they are filled black
        ' when drawn in full, and druks later paints white patches over them for the labels.
        For i = 0 To 9
            DrukProstokat(G, MLEFTZus, MTOPBlank + i * (szerpb + szerpsz), szer - MLEFTZus, MTOPBlank + szerpsz + i * (szerpb + szerpsz), cf)
        Next
        'Kod Urzedu Pocztowego 
        DrukProstokat(G, MLEFTZus + 7 * MRIGHT, MTOPBlank + 3 * (szerpb + szerpsz), MLEFTZus + 15 * MRIGHT _
                      , _
                      MTOPBlank + 4 * (szerpb + szerpsz), cf)
        ' A white rectangle inside the postal-code box leaves only a border of it visible; it is
        ' white only when shapes are filled.
        DrukProstokat(G, MLEFTZus + 8 * MRIGHT, MTOPBlank + 3 * (szerpb + szerpsz) + szerpsz, MLEFTZus + 14 * MRIGHT, MTOPBlank + 4 * (szerpb + szerpsz), cf2)
        'Oplacono
        DrukProstokat(G, MLEFTZus + 10 * MRIGHT, MTOPBlank + 3 * (szerpb + szerpsz), MLEFTZus + 11 * MRIGHT _
                      , _
                      MTOPBlank + 4 * (szerpb + szerpsz), cf)
        ' The tax variant adds three boxes in row 7: at cell 14, at cells 16–19 and at cell 26.
        If TypPodatki Then
            'Uwaga, Wariant zapłaty z u ciebie na podatkach.
            '(w pozostałych przypadkach nie jest wymagane)
            DrukProstokat(G, MLEFTZus + 14 * MRIGHT, MTOPBlank + 7 * (szerpb + szerpsz), MLEFTZus + 15 * MRIGHT _
                          , _
                          MTOPBlank + 8 * (szerpb + szerpsz), cf)
            DrukProstokat(G, MLEFTZus + 16 * MRIGHT, MTOPBlank + 7 * (szerpb + szerpsz), MLEFTZus + 19 * MRIGHT _
                          , _
                          MTOPBlank + 8 * (szerpb + szerpsz), cf)
            DrukProstokat(G, MLEFTZus + 26 * MRIGHT, MTOPBlank + 7 * (szerpb + szerpsz), MLEFTZus + 27 * MRIGHT _
                          , _
                          MTOPBlank + 8 * (szerpb + szerpsz), cf)
        End If

        ' 28 vertical lines at 20-unit steps mark 27 character cells across 9 rows (324 units);
        ' drukts2_szer prints at the same 20-unit pitch, so its characters sit in these cells.
        For i = 0 To 27
            DrukLinia(G, MLEFTZus + i * MRIGHT, MTOPBlank, MLEFTZus + i * MRIGHT, MTOPBlank + 9 * (szerpsz + szerpb))
        Next
        DrukLinia(G, x, MTOPBlank, szer, MTOPBlank) 'Poziome

        ' sc(3860) = 268 is the width of the stamp column in the lower part of the form.
        Dim kolumnasp As Integer = sc(3860)
        'Linie boczne
        tmpY = MTOPBlank + 9 * (szerpb + szerpsz) + szerpsz
        DrukLinia(G, MLEFTZus, tmpY, MLEFTZus, y1 - sc(50))
        DrukLinia(G, MLEFTZus + kolumnasp, tmpY, MLEFTZus + kolumnasp, y1 - sc(50))
        DrukLinia(G, MLEFTZus, y1 - sc(50), MLEFTZus + kolumnasp, y1 - sc(50))
        'Kod Waluty;Kwota;Wartosc
        Dim szerpr2 As Integer = 20 * MRIGHT - kolumnasp
        DrukProstokat(G, MLEFTZus + kolumnasp, tmpY, MLEFTZus + kolumnasp + szerpr2, tmpY + sc(340), cf)
        'PIoNOWE 2-5 POZ
        Dim szerki As Integer = 5 * MRIGHT

        ' tmpX = 27 + 400 = 427 (cell 20); the 100-unit column after it ends where the code box
        ' begins.
        tmpX = MLEFTZus + 20 * MRIGHT
        DrukLinia(G, tmpX, tmpY, tmpX, y1 - sc(50))
        DrukLinia(G, tmpX + szerki, tmpY, tmpX + szerki, y1 - sc(50))
        DrukLinia(G, tmpX, y1 - sc(50), tmpX + szerki, y1 - sc(50))
        ' szerpsz / 2 yields a Double (6) that is stored back into a Long; the code box and the
        ' red line are raised half a strip.
        tmpY = tmpY - szerpsz / 2
        tmpX = tmpX + szerki
        DrukProstokat(G, tmpX, tmpY, tmpX + 2 * MRIGHT, tmpY + sc(340) + szerpsz / 2, cf)
        DrukProstokat(G, tmpX + sc(60), tmpY, tmpX + 2 * MRIGHT - sc(60), tmpY + sc(340) + szerpsz / 2 - sc(60), cf2)

        'Poziome
        DrukForeCOlor = cf3

        ' Lines from here on are red, because DrukForeCOlor was switched to cf3 just above.
        DrukLinia(G, x, tmpY, MLEFTZus + 27 * MRIGHT, tmpY)
        DrukLinia(G, MLEFTZus + 27 * MRIGHT, tmpY + sc(340) + szerpsz / 2, szer, tmpY + sc(340) + szerpsz / 2)

        'Wiersze pierszwego kwadracik
        tmpY = MTOPBlank + 2 * (szerpb + szerpsz) + szerpsz / 2
        ' DrukLinia1 draws three parallel lines at offsets 0, sc(10) and sc(20); both offsets
        ' round to 1, so the result is a two-unit-thick line. DrukLinia2 does the same in the
        ' horizontal direction.
        DrukLinia1(G, MLEFTZus, tmpY, szer - MLEFTZus, tmpY)
        DrukLinia1(G, MLEFTZus, tmpY + szerpsz + szerpb, szer - MLEFTZus, tmpY + szerpsz + szerpb)
        DrukLinia1(G, MLEFTZus, tmpY + 2 * (szerpsz + szerpb) - sc(80), MLEFTZus + MRIGHT * 7 + sc(20), tmpY + 2 * (szerpsz + szerpb) - sc(80))
        DrukLinia1(G, MLEFTZus + 15 * MRIGHT, tmpY + 2 * (szerpsz + szerpb) - sc(80), szer - MLEFTZus, tmpY + 2 * (szerpsz + szerpb) - sc(80))
        '0---1
        DrukLinia2(G, MLEFTZus, tmpY, MLEFTZus, tmpY + 2 * (szerpsz + szerpb) - sc(60))
        DrukLinia2(G, szer - MLEFTZus, tmpY, szer - MLEFTZus, tmpY + 2 * (szerpsz + szerpb) - sc(60))
        '2-0
        DrukLinia2(G, MLEFTZus + 2 * MRIGHT, tmpY, MLEFTZus + 2 * MRIGHT, tmpY + 1 * (szerpsz + szerpb))
        '10-1
        DrukLinia2(G, MLEFTZus + 10 * MRIGHT, tmpY, MLEFTZus + 10 * MRIGHT, tmpY + 1 * (szerpsz + szerpb))
        '7-1
        DrukLinia2(G, MLEFTZus + 7 * MRIGHT, tmpY + (szerpsz + szerpb), MLEFTZus + 7 * MRIGHT, tmpY + 2 * (szerpsz + szerpb) - sc(60))
        '15-1
        DrukLinia2(G, MLEFTZus + 15 * MRIGHT, tmpY + (szerpsz + szerpb), MLEFTZus + 15 * MRIGHT, tmpY + 2 * (szerpsz + szerpb) - sc(60))
        If TypPodatki Then
            ' Tax-variant dividers split row 7 into the identifier, year, period-type and number
            ' fields, and row 8 after cell 6.
            tmpY = MTOPBlank + 7 * (szerpb + szerpsz) + szerpsz / 2
            DrukLinia2(G, MLEFTZus + 14 * MRIGHT, tmpY, MLEFTZus + 14 * MRIGHT, tmpY + 1 * (szerpsz + szerpb))
            '18-7
            DrukLinia2(G, MLEFTZus + 18 * MRIGHT, tmpY, MLEFTZus + 18 * MRIGHT, tmpY + 1 * (szerpsz + szerpb))
            '21-7
            DrukLinia2(G, MLEFTZus + 21 * MRIGHT, tmpY, MLEFTZus + 21 * MRIGHT, tmpY + 1 * (szerpsz + szerpb))
            '22-7
            DrukLinia2(G, MLEFTZus + 22 * MRIGHT, tmpY, MLEFTZus + 22 * MRIGHT, tmpY + 1 * (szerpsz + szerpb))
            '24-7
            DrukLinia2(G, MLEFTZus + 24 * MRIGHT, tmpY, MLEFTZus + 24 * MRIGHT, tmpY + 1 * (szerpsz + szerpb))
            tmpY = MTOPBlank + 8 * (szerpb + szerpsz) + szerpsz / 2
            '6-8
            DrukLinia2(G, MLEFTZus + 6 * MRIGHT, tmpY, MLEFTZus + 6 * MRIGHT, tmpY + 1 * (szerpsz + szerpb))
        End If
        ' Labels use the 5-point font; druks places each one inside a label strip, offset from its
        ' row start.
        FntUSE = Fnt2
        druks(G, "waluta", MLEFTZus + MRIGHT * 11, MTOPBlank + szerpr * 3)
        druks(G, "kwota", MLEFTZus + MRIGHT * 15, MTOPBlank + szerpr * 3)
        If TypPodatki Then
            druks(G, "Nazwa i adres organu podatkowego", MLEFTZus, MTOPBlank)
            druks(G, "Nazwa i adres organu podatkowego cd.", MLEFTZus, MTOPBlank + szerpr)
            druks(G, "l.k.", MLEFTZus, MTOPBlank + szerpr * 2)
            druks(G, "nr rachunku bankowego organu podatkowego", MLEFTZus + MRIGHT * 2, MTOPBlank + szerpr * 2)

            druks(G, "nr rachunku bankowego zobowiązanego", MLEFTZus, MTOPBlank + szerpr * 4)
            druks(G, "nazwa i adres zobowiązanego", MLEFTZus, MTOPBlank + szerpr * 5)
            druks(G, "nazwa i adres zobowiązanego cd.", MLEFTZus, MTOPBlank + szerpr * 6)
            druks(G, "NIP zobowiązanego", MLEFTZus, MTOPBlank + szerpr * 7)

            druks(G, "Typ identyfikatora", MLEFTZus + MRIGHT * 14, MTOPBlank + szerpr * 7)
            druks(G, "Okres (rok,typ okresu,nr okresu)", MLEFTZus + MRIGHT * 18, MTOPBlank + szerpr * 7)

            druks(G, "symbol formularza lub płatności", MLEFTZus, MTOPBlank + szerpr * 8)
            druks(G, "Identyfikacja zobowiązania (rodzaj dokumentu)", MLEFTZus + MRIGHT * 6, MTOPBlank + szerpr * 8)
        Else

            druks(G, "Nazwa odbiorcy", MLEFTZus, MTOPBlank)
            druks(G, "Nazwa odbiorcy cd.", MLEFTZus, MTOPBlank + szerpr)
            druks(G, "l.k.", MLEFTZus, MTOPBlank + szerpr * 2)
            druks(G, "nr rachunku odbiorcy", MLEFTZus + MRIGHT * 2, MTOPBlank + szerpr * 2)

            druks(G, "nr rachunku zleceniodawcy", MLEFTZus, MTOPBlank + szerpr * 4)
            druks(G, "nazwa zleceniodawcy", MLEFTZus, MTOPBlank + szerpr * 5)
            druks(G, "nazwa zleceniodawcy cd.", MLEFTZus, MTOPBlank + szerpr * 6)
            druks(G, "tytułem", MLEFTZus, MTOPBlank + szerpr * 7)
            druks(G, "tytułem cd.", MLEFTZus, MTOPBlank + szerpr * 8)
        End If

        ' 10.5 rows = 378 units below MTOPBlank, placing the fee caption inside the stamp column.
        DrawString(G, "opłata:", FntUSE, MLEFTZus + kolumnasp + sc(200), MTOPBlank + szerpr * 10.5, HorizontalAlignment.Left)

        DrawString(G, "pieczęć, data i podpis(y) zleceniodawcy na ostatnim blankiecie", FntUSE, MLEFTZus + sc(40), y1 - sc(200), HorizontalAlignment.Left)
        FntUSE = Fnt1
        DrukForeCOlor = cf3

        'Kod Waluty;Kwota;Wartosc duzy
        tmpY = MTOPBlank + 9 * (szerpb + szerpsz) + szerpsz - szerpsz / 2
        ' tmpX = 27 + 268 + 132 + 100 = 527, the left edge of the code box; the code itself is
        ' drawn half a cell further right.
        tmpX = MLEFTZus + kolumnasp + szerpr2 + szerki
        DrawString(G, Litera, FntUSE, tmpX + MRIGHT / 2, tmpY + sc(60), HorizontalAlignment.Left)

        ' Data goes into the writing bands: sc(30) = 2 below the label strip and 2 in from the
        ' left edge.
        tmpY = MTOPBlank + szerpsz + sc(30)
        tmpX = MLEFTZus + sc(30)

        DrawString(G, _przelew.OdbiorcaNazwa, FntUSE, tmpX, tmpY + 0, HorizontalAlignment.Left)
        DrawString(G, _przelew.OdbiorcaNazwaCd, FntUSE, tmpX, tmpY + szerpr, HorizontalAlignment.Left)
        ' Account numbers go one character per 20-unit cell, so each digit lands in its own grid
        ' cell.
        drukts2_szer(G, _przelew.OdbiorcaRachunek, tmpX, tmpY + szerpr * 2)
        drukts2_szer(G, _przelew.ZleceniodawcaRachunek, tmpX, tmpY + szerpr * 4)

        DrawString(G, _przelew.ZleceniodawcaNazwa, FntUSE, tmpX, tmpY + szerpr * 5, HorizontalAlignment.Left)
        DrawString(G, _przelew.ZleceniodawcaNazwaCd, FntUSE, tmpX, tmpY + szerpr * 6, HorizontalAlignment.Left)

        If TypPodatki Then
            drukts2_szer(G, _przelew.Podatkowy_NIPfirmy, tmpX, tmpY + szerpr * 7)

            DrawString(G, "N", FntUSE, tmpX + MRIGHT * 15, tmpY + szerpr * 7, HorizontalAlignment.Left)
            ' Podatkowy_Rok and Podatkowy_Miesiac must each have at least two characters; a
            ' shorter value makes Substring throw ArgumentOutOfRangeException.
            DrawString(G, _przelew.Podatkowy_Rok.Substring(0, 1), FntUSE, tmpX + MRIGHT * 19, tmpY + szerpr * 7, HorizontalAlignment.Left)
            DrawString(G, _przelew.Podatkowy_Rok.Substring(1, 1), FntUSE, tmpX + MRIGHT * 20, tmpY + szerpr * 7, HorizontalAlignment.Left)
            DrawString(G, "M", FntUSE, tmpX + MRIGHT * 21, tmpY + szerpr * 7, HorizontalAlignment.Left)
            DrawString(G, _przelew.Podatkowy_Miesiac.Substring(0, 1), FntUSE, tmpX + MRIGHT * 22, tmpY + szerpr * 7, HorizontalAlignment.Left)
            DrawString(G, _przelew.Podatkowy_Miesiac.Substring(1, 1), FntUSE, tmpX + MRIGHT * 23, tmpY + szerpr * 7, HorizontalAlignment.Left)

            drukts2_szer(G, _przelew.Podatkowy_SymbolFormularza, tmpX, tmpY + szerpr * 8)
            DrawString(G, _przelew.Tytulem, FntUSE, tmpX + MRIGHT * 6, tmpY + szerpr * 8, HorizontalAlignment.Left)

        Else
            DrawString(G, _przelew.Tytulem, FntUSE, tmpX, tmpY + szerpr * 7, HorizontalAlignment.Left)
        End If

        ' In row 3, the amount starts at cell 15, the "P" marker at cell 9 and "PLN" at cell 11,
        ' matching the waluta and kwota labels.
        drukts2_szer(G, FormatKwota(_przelew.Kwota), tmpX + MRIGHT * 15, tmpY + szerpr * 3)
        DrawString(G, "P", FntUSE, tmpX + MRIGHT * 9, tmpY + szerpr * 3, HorizontalAlignment.Left)
        drukts2_szer(G, "PLN", tmpX + MRIGHT * 11, tmpY + szerpr * 3)


        'x
        tmpY = MTOPBlank + szerpr * 4
        ' Two crossing lines draw an X in cell 8, in the band just above the fourth row.
        tmpX = MLEFTZus + MRIGHT * 8

        DrukLinia(G, tmpX, tmpY, tmpX + MRIGHT, tmpY - szerpb)
        DrukLinia(G, tmpX, tmpY - szerpb, tmpX + MRIGHT, tmpY)

        FntUSE = Fnt2

        ' The copy description runs down the right edge and the form title down the left edge, one
        ' character per line.
        DrukPionowo(G, Opis, szer - sc(250), MTOPBlank + sc(600))
        DrukPionowo(G, "Polecenie przelewu", sc(180), MTOPBlank + sc(1000))

    End Sub


    Public Sub DPrzelewXY2(ByVal G As Graphics, ByVal x As Long _
                                , ByVal y As Long _
                                , Optional ByVal TypPodatki As Boolean = False)

        ' Data-only pitches: 33 units between lines (sc(482)) and 19 units between characters
        ' (sc(270)), independent of the drawn-form grid.
        Dim DLineNaz As Integer = sc(482)
        Dim DLineMiejsc As Integer = sc(270)
        Dim tmp As Integer

        ' A fixed shift of 15 across and 1 down comes first, then the user margins, which are set
        ' only in data-only mode.
        x = x + sc(215)
        y = y + sc(20)
        x = x + MLeft
        y = y + MTop
        FntUSE = Fnt3


        DrawString(G, _przelew.OdbiorcaNazwa, FntUSE, x, y + 0, HorizontalAlignment.Left)
        DrawString(G, _przelew.OdbiorcaNazwaCd, FntUSE, x, y + DLineNaz, HorizontalAlignment.Left)
        drukts2(G, _przelew.OdbiorcaRachunek, x, y + DLineNaz * 2)

        drukts2(G, _przelew.ZleceniodawcaRachunek, x, y + DLineNaz * 4)

        DrawString(G, "X", FntUSE, x + DLineMiejsc * 8 + sc(100), y + DLineNaz * 3, HorizontalAlignment.Left)
        DrawString(G, _przelew.ZleceniodawcaNazwa, FntUSE, x, y + DLineNaz * 5, HorizontalAlignment.Left)
        DrawString(G, _przelew.ZleceniodawcaNazwaCd, FntUSE, x, y + DLineNaz * 6, HorizontalAlignment.Left)

        tmp = x
        If TypPodatki Then
            ' The tax fields use the same character pitch: N at step 16, year digits at 20–21, M
            ' at 22, month digits at 23–24.
            drukts2(G, _przelew.Podatkowy_NIPfirmy, tmp, y + DLineNaz * 7)

            DrawString(G, "N", FntUSE, tmp + DLineMiejsc * 16, y + DLineNaz * 7, HorizontalAlignment.Left)
            DrawString(G, _przelew.Podatkowy_Rok.Substring(0, 1), FntUSE, tmp + DLineMiejsc * 20, y + DLineNaz * 7, HorizontalAlignment.Left)
            DrawString(G, _przelew.Podatkowy_Rok.Substring(1, 1), FntUSE, tmp + DLineMiejsc * 21, y + DLineNaz * 7, HorizontalAlignment.Left)
            DrawString(G, "M", FntUSE, tmp + DLineMiejsc * 22, y + DLineNaz * 7, HorizontalAlignment.Left)
            DrawString(G, _przelew.Podatkowy_Miesiac.Substring(0, 1), FntUSE, tmp + DLineMiejsc * 23, y + DLineNaz * 7, HorizontalAlignment.Left)
            DrawString(G, _przelew.Podatkowy_Miesiac.Substring(1, 1), FntUSE, tmp + DLineMiejsc * 24, y + DLineNaz * 7, HorizontalAlignment.Left)

            drukts2(G, _przelew.Podatkowy_SymbolFormularza, tmp, y + DLineNaz * 8)
            DrawString(G, _przelew.Tytulem, FntUSE, tmp + DLineMiejsc * 8, y + DLineNaz * 8, HorizontalAlignment.Left)
        Else
            DrawString(G, _przelew.Tytulem, FntUSE, x, y + DLineNaz * 7, HorizontalAlignment.Left)
        End If

        drukts2(G, FormatKwota(_przelew.Kwota), tmp + DLineMiejsc * 15 + Scale(1), y + DLineNaz * 3)
    End Sub
    Private Function FormatKwota(ByVal Kwota As Decimal) As String
        ' Example: 1234.5 formats to "1234.50" (7 characters) and is padded with five dashes to
        ' reach 12. The decimal separator follows the current culture, and an amount already 12 or
        ' more characters long is left as it is.
        Dim tmp As String = Format(Kwota, "########0.00")
        Do Until tmp.Length >= 12
            tmp = tmp & "-"
        Loop
        Return tmp
    End Function
    Private Function sc(ByVal value As Integer) As Integer
        ' Example: sc(170) = 170 × 3.937 / 56.7 ≈ 11.80, which is returned as 12 because the
        ' Double result is rounded on conversion to Integer.
        Return value * 3.937 / 56.7
    End Function
    Private Sub DrukProstokat(ByVal G As Graphics, ByVal x As Long, ByVal y As Long _
                                       , ByVal X1 As Long _
                                       , ByVal Y1 As Long, ByVal Kolor As Color)
        ' Only mode 0 fills; in every other mode the same area is just outlined with a pen of that
        ' colour.
        If _Wstrzeliwany = 0 Then
            Dim r1 As New RectangleF(x, y, CInt(X1 - x), CInt(Y1 - y))
            Using br As New SolidBrush(Kolor)
                G.FillRectangle(br, r1)
            End Using
        Else
            Dim r1 As New Rectangle(x, y, X1 - x, Y1 - y)
            Using p As New Pen(Kolor)
                G.DrawRectangle(p, r1)
            End Using

        End If
    End Sub
    Public Sub DrukLinia(ByVal G As Graphics, ByVal x As Long, ByVal y As Long _
                                       , ByVal X1 As Long _
                                       , ByVal Y1 As Long _
                                       , Optional ByVal Kwadrat As Boolean = False)
        If Not Kwadrat Then
            Using p As New Pen(DrukForeCOlor)
                G.DrawLine(p, x, y, X1, Y1)
            End Using
        Else
            ' The rectangle form uses the stock black pen, so it ignores DrukForeCOlor.
            G.DrawRectangle(Pens.Black, x, y, X1 - x, Y1 - y)
        End If
    End Sub

    Private Sub DrukLinia1(ByVal G As Graphics, ByVal X1 As Long, ByVal Y1 As Long _
                                           , ByVal X2 As Long _
                                           , ByVal Y2 As Long)

        ' The pen takes the current DrukForeCOlor, so what was assigned before the call decides
        ' the colour.
        Dim tmpPen As New Pen(DrukForeCOlor)
        G.DrawLine(tmpPen, X1, Y1, X2, Y2)
        G.DrawLine(tmpPen, X1, Y1 + sc(10), X2, Y2 + sc(10))
        G.DrawLine(tmpPen, X1, Y1 + sc(20), X2, Y2 + sc(20))
        tmpPen.Dispose()

    End Sub
    Private Sub DrukLinia2(ByVal G As Graphics, ByVal X1 As Long, ByVal Y1 As Long _
                                       , ByVal X2 As Long _
                                       , ByVal Y2 As Long)
        Dim tmpPen As New Pen(DrukForeCOlor)
        G.DrawLine(tmpPen, X1, Y1, X2, Y2)
        G.DrawLine(tmpPen, X1 + sc(10), Y1, X2 + sc(10), Y2)
        G.DrawLine(tmpPen, X1 + sc(20), Y1, X2 + sc(20), Y2)
        tmpPen.Dispose()
    End Sub
    Private Sub druks(ByVal G As Graphics, ByVal Tekst As String, ByVal x As Long, ByVal y As Long)

        Dim StringSize As SizeF
        StringSize = G.MeasureString(Tekst, FntUSE)
        ' The white patch is the measured text width plus sc(30) = 2 units, and it covers the
        ' black label strip behind the text when shapes are filled.
        Dim dlugosc As Long = StringSize.Width + sc(30)
        Dim wysokosc As Long = StringSize.Height

        ' Text is moved 3 units right and 3 down from the row start so it sits inside the strip.
        x = x + sc(50)
        y = y + sc(40)

        DrukProstokat(G, x, y, x + dlugosc, y + wysokosc, Color.White)

        DrawString(G, Tekst, FntUSE, x, y, HorizontalAlignment.Left)

    End Sub

    Private Sub drukts2(ByVal G As Graphics, ByVal Tekst As String, ByVal x As Long, ByVal y As Long)
        Dim i As Long
        Dim tekst2 As String
        Dim DLineMiejsc As Integer = sc(270)

        x = x + sc(40)

        ' Each character is drawn separately at a fixed 19-unit pitch, after a 3-unit shift; an
        ' empty string draws nothing.
        For i = 0 To Tekst.Length - 1
            tekst2 = Tekst.Substring(i, 1)
            DrawString(G, tekst2, FntUSE, x + i * DLineMiejsc, y + 0, HorizontalAlignment.Left)

        Next
    End Sub

    Private Sub drukts2_szer(ByVal G As Graphics, ByVal Tekst As String, ByVal x As Long, ByVal y As Long)
        Dim i As Long
        Dim tekst2 As String
        ' Uses a 20-unit pitch, the same as MRIGHT in DPrzelewXY, so the characters line up with
        ' the drawn cells.
        Dim DLineMiejsc As Integer = sc(284)

        x = x + sc(40)

        For i = 0 To Tekst.Length - 1
            tekst2 = Tekst.Substring(i, 1)
            DrawString(G, tekst2, FntUSE, x + i * DLineMiejsc, y + 0, HorizontalAlignment.Left)

        Next
    End Sub

    Private Sub DrukPionowo(ByVal G As Graphics, ByVal Tekst As String, ByVal x As Long, ByVal y As Long)
        Dim MRIGHT As Integer = sc(100)
        Dim i As Long = 0
        ' Characters are stacked downward, sc(100) = 7 units apart, all at the same x.
        For i = 0 To Tekst.Length - 1
            DrawString(G, Tekst.Substring(i, 1), FntUSE, x, y + i * MRIGHT, HorizontalAlignment.Left)
        Next

    End Sub
End Class
