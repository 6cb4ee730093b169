''' <summary>
''' Lays out and draws the PIT-11 information form on a Graphics surface, one page at a time.
''' DeklaracjaWersja selects the texts, the field numbers and which sections are drawn. Init names
''' the document and, for version 22, sets the page count. PageInit rebuilds the shared cols edges
''' that every part E and F table is drawn against, so it has to run before the page methods use
''' cols. DekPage1 draws the header, the legal description and the party sections; DekPage2 draws
''' the part E income table, part F, the declaration, the annotations and the notes; DekPage3 holds
''' the version 22 notes. Each section helper here takes Y ByRef and a starting field number, and
''' the caller chains these so numbering continues across sections: for version 20, part E ends at
''' 69 and part F starts at 70.
''' </summary>
Public Class prDeklarcjaPIT11
    Inherits prDeklaracje

    ''' <summary>
    ''' Seven x edges for the six table columns: a is the income-source description, and b to f are
    ''' the amount columns named in the header row. PageInit rebuilds the array for every page. The
    ''' part E and F helpers and their DekRamka2 calls read it, and DekRamka2 starts its value box
    ''' at cols(3).
    ''' </summary>
    Dim cols() As Integer

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Reads DeklaracjaWersja and Parameters only after MyBase.Init has run, so the base setup
    ''' always comes before the version switch.
    ''' </summary>
    Public Overrides Sub Init()
        MyBase.Init()
        Select Case DeklaracjaWersja
            ' Version 22 is the only one that sets MaxPage here. Three pages lets DekPage3 be
            ' drawn, and only version 22 has content there.
            Case 22
                Me.MaxPage = 3
                ' Joins four parameters with underscores and adds a fixed suffix. With P15="A",
                ' P16="B", P11="C" and P4="D" the name is A_B_C_D_dpit11. A parameter that yields
                ' an empty string leaves adjacent underscores.
                Me.DocumentName = Parameters("P15", "") & "_" & Parameters("P16", "") & "_" & _
                    Parameters("P11", "") & "_" & Parameters("P4", "") & "_dpit11"
                ' Only the version 22 branch calls CorrectKrajZagraniczny, with 14, and it does so
                ' before any page is drawn.
                CorrectKrajZagraniczny(14)
            Case Else
                ' Every other version builds the first three name parts from P11, P12 and P10. P4
                ' stays last in both branches.
                Me.DocumentName = Parameters("P11", "") & "_" & Parameters("P12", "") & "_" & _
                    Parameters("P10", "") & "_" & Parameters("P4", "") & "_dpit11"
        End Select


    End Sub


    ''' <summary>
    ''' Recomputes the column edges on each page after the base page setup, so changes to
    ''' DekRamkaLeft, PageWidth or the Scale result apply from the next page.
    ''' </summary>
    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        MyBase.PageInit(g)

        Dim Szerokosc As Integer

        ' ReDim throws away the previous page's edges. Index 0 is the table's left edge and index
        ' 6 is the right edge of the page.
        ReDim cols(6)
        cols(0) = DekRamkaLeft
        cols(6) = PageWidth
        ' The description column gets a fixed Scale(70) width. The rest of the width is split
        ' among the five amount columns.
        cols(1) = cols(0) + Scale(70)
        ' "/" produces a Double, which is rounded (not truncated) when assigned to the Integer.
        ' With cols(1)=200 and PageWidth=703 the width is 100.6, rounded to 101, giving edges 301,
        ' 402, 503 and 604. The last column is then 99 wide, because cols(6) was set directly to
        ' PageWidth rather than derived.
        Szerokosc = (cols(6) - cols(1)) / 5
        cols(2) = cols(1) + Szerokosc
        cols(3) = cols(2) + Szerokosc
        cols(4) = cols(3) + Szerokosc
        cols(5) = cols(4) + Szerokosc
    End Sub

    ''' <summary>
    ''' Draws part E as one framed block: title, two-line column header, letter row, ten
    ''' income-source rows and four contribution boxes. DekPage2 calls it only for versions 18 and
    ''' 19, with StartNumer 35 and OdnosnikStart 4. Field numbers then run 35 to 78 without gaps,
    ''' and DekPage2 starts part F at 79. OdnosnikStart becomes the markers 4) on Przychód and
    ''' column e, 5) on costs and 6) after the title.
    ''' </summary>
    Private Sub Dek_E2(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, _
    ByVal StartNumer As Integer, ByVal OdnosnikStart As Integer)
        Dim TabNaglowek() As String, TabPozycje(), xNumer, Szerokosc As Integer
        Dim YPocz As Integer
        Dim tempNaglowek As Integer
        ' YPocz keeps the top of the part, because Y moves row by row. The outer rectangle and the
        ' left-strip fill at the end both need the full span from here.
        YPocz = Y
        ' Height of the title band. It is subtracted again at the end so that the left-strip fill
        ' starts below the title.
        tempNaglowek = 25

        If WydrukBezWypelnien = False Then
            ' Shades the title, header and letter rows as one block of 25 + 25 + 10 = 60 units,
            ' matching the three Y increments that follow. It is skipped when WydrukBezWypelnien
            ' asks for a print without fills.
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, tempNaglowek + 25 + 10)
        End If

        Me.DekDrawString(G, Litera & ". DOCHODY PODATNIKA, POBRANE ZALICZKI ORAZ POBRANE SKŁADKI", _
        DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)

        ' Places the footnote marker 10 units right of the title's width measured in the same
        ' font, so it follows the title for any Litera. With OdnosnikStart 4 the marker reads
        ' "6)".
        Me.DrawString(G, CStr(OdnosnikStart + 2) & ")", Me.Fonts(Print.enStandardFont.Tekst6), _
        G.MeasureString(Litera & ". DOCHODY PODATNIKA, POBRANE ZALICZKI ORAZ POBRANE SKŁADKI", _
        DekFontNaglowekB).Width + 10, Y + 0, HorizontalAlignment.Left)

        Y = Y + tempNaglowek
        Szerokosc = 25
        Me.DekTabLine(G, Y, Szerokosc, cols, False)
        ' A zero-length array. For a version outside 17 to 19, the first header row is therefore
        ' drawn from an empty array.
        ReDim TabNaglowek(-1)

        Select Case Me.DeklaracjaWersja
            Case 17, 18, 19
                ReDim TabNaglowek(5)
                TabNaglowek(0) = "Źródła przychodów"
                TabNaglowek(1) = "Przychód " & CStr(OdnosnikStart) & ")"
                TabNaglowek(2) = "Koszty uzyskania  " & CStr(OdnosnikStart + 1) & ")"
                TabNaglowek(3) = "Dochód"
                TabNaglowek(4) = "Dochód zwolniony"
                TabNaglowek(5) = "Zaliczka pobrana"
        End Select

        Me.DekTabHeader(G, Y, cols, TabNaglowek, Me.DekFont)

        ' The second header line holds continuations of the first: "Koszty uzyskania" continues as
        ' "przychodów", and "Dochód" as "(b-c)", meaning column d is column b minus column c. It
        ' is drawn 10 units lower inside the same 25-unit row.
        ReDim TabNaglowek(5)

        TabNaglowek(0) = ""
        TabNaglowek(1) = ""
        TabNaglowek(2) = "przychodów"
        TabNaglowek(3) = "(b-c)"
        TabNaglowek(4) = "od podatku " & CStr(OdnosnikStart) & ")"
        TabNaglowek(5) = "przez płatnika"

        Me.DekTabHeader(G, Y + 10, cols, TabNaglowek, Me.DekFont)

        Y = Y + Szerokosc
        Szerokosc = 10

        Me.DekTabLine(G, Y, Szerokosc, cols, False)
        ' The letter row labels columns a to f, and the row descriptions and footnotes refer to
        ' columns by these letters.
        Select Case Me.DeklaracjaWersja
            Case 17, 18, 19
                ReDim TabNaglowek(5)
                TabNaglowek(0) = "a"
                TabNaglowek(1) = "b"
                TabNaglowek(2) = "c"
                TabNaglowek(3) = "d"
                TabNaglowek(4) = "e"
                TabNaglowek(5) = "f"

        End Select
        Me.DekTabHeader(G, Y, cols, TabNaglowek, Me.Fonts(Print.enStandardFont.Tekst6))
        Y = Y + Szerokosc

        ' Without a matching version, the array stays empty and is still passed to every
        ' DekTabValue call below.
        ReDim TabPozycje(-1)
        Select Case Me.DeklaracjaWersja
            Case 17, 18, 19
                ' Five entries, one per amount column b to f, passed with each row's field numbers
                ' to DekTabValue. The last column gets 0 where the others get 2.
                ReDim TabPozycje(4)
                TabPozycje(0) = 2
                TabPozycje(1) = 2
                TabPozycje(2) = 2
                TabPozycje(3) = 2
                TabPozycje(4) = 0
        End Select


        ' xNumer is the running field number. After each row it advances by exactly the number of
        ' fields that row used, so numbering has no gaps across rows and into the contribution
        ' boxes.
        xNumer = StartNumer

        ' Row 1 is 100 units tall because it also holds the two-field sub-row drawn at Y+50.
        Szerokosc = 100

        Me.DekTabLine(G, Y, Szerokosc, cols, True)
        Select Case Me.DeklaracjaWersja
            Case 17, 18, 19
                ReDim TabNaglowek(5)
                TabNaglowek(0) = "1. Wynagrodzenia ze stosunku: pracy, służbowego, spółdzielczego i z pracy " & _
                "nakładczej, a także zasiłki pieniężne z ubezpieczenia społecznego wypłacone przez zakład pracy, " & _
                "o którym mowa w art.31 ustawy oraz płatników, o których mowa w art.42e ust.1 ustawy"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = CStr(xNumer + 1)
                TabNaglowek(3) = CStr(xNumer + 2)
                TabNaglowek(4) = CStr(xNumer + 3)
                TabNaglowek(5) = CStr(xNumer + 4)
            ' Version 20 differs from 17 to 19 only in the first word of the row 1 description.
            Case 20
                ReDim TabNaglowek(5)
                TabNaglowek(0) = "1. Należności ze stosunku: pracy, służbowego, spółdzielczego i z pracy " & _
                "nakładczej, a także zasiłki pieniężne z ubezpieczenia społecznego wypłacone przez zakład pracy, " & _
                "o którym mowa w art.31 ustawy oraz płatników, o których mowa w art.42e ust.1 ustawy"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = CStr(xNumer + 1)
                TabNaglowek(3) = CStr(xNumer + 2)
                TabNaglowek(4) = CStr(xNumer + 3)
                TabNaglowek(5) = CStr(xNumer + 4)
        End Select

        Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
        ' The five field numbers map to columns b to f in order. In later rows a 0 sits wherever
        ' the label in TabNaglowek is empty, so that cell gets no field.
        Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, xNumer + 1, xNumer + 2, xNumer + 3, xNumer + 4}, TabPozycje)

        Select Case Me.DeklaracjaWersja
            Case 17, 18, 19
                ReDim TabNaglowek(5)
                ' The note's position 40 is xNumer+5 when StartNumer is 35: row 1 takes 35 to 39,
                ' and the sub-row takes 40 and 41.
                TabNaglowek(0) = "W poz.40 należy wykazać przychody, do których zastosowano odliczenie kosztów uzyskania przychodów na podstawie art.22 ust.9 pkt 3 ustawy"
                TabNaglowek(1) = CStr(xNumer + 5)
                TabNaglowek(2) = CStr(xNumer + 6)
                TabNaglowek(3) = ""
                TabNaglowek(4) = ""
                TabNaglowek(5) = ""
            Case 20
                ReDim TabNaglowek(5)
                TabNaglowek(0) = "W poz.30 należy wykazać przychody, do których zastosowano odliczenie kosztów uzyskania przychodów na podstawie art.22 ust.9 pkt 3 ustawy"
                TabNaglowek(1) = CStr(xNumer + 5)
                TabNaglowek(2) = CStr(xNumer + 6)
                TabNaglowek(3) = ""
                TabNaglowek(4) = ""
                TabNaglowek(5) = ""
        End Select

        Dim YOdstepProc As Integer
        YOdstepProc = 50
        ' Divider halfway down the 100-unit row, spanning only columns b and c, so the sub-row's
        ' two fields sit under Przychód and Koszty.
        G.DrawLine(Me.DekPen, cols(1), Y + YOdstepProc, cols(3), Y + YOdstepProc)
        ' The text is drawn 10 units below the divider while the values use the divider's Y, both
        ' in a 50-unit band filling the lower half of row 1. Nothing replaces TabPozycje for this
        ' two-value array.
        Me.DekTabText(G, Y + YOdstepProc + 10, 50, cols, TabNaglowek, Me.DekFont)
        Me.DekTabValue(G, Y + YOdstepProc, 50, cols, New Integer() {xNumer + 5, xNumer + 6}, Nothing)

        ' Five row fields plus two sub-row fields, so 35 becomes 42.
        xNumer = xNumer + 7

        Y = Y + Szerokosc
        Szerokosc = 45

        Me.DekTabLine(G, Y, Szerokosc, cols, True)
        Select Case Me.DeklaracjaWersja
            Case 17, 18, 19
                ReDim TabNaglowek(5)
                ' Row 2 has three fields in columns b, d and f. Because columns c and e are empty,
                ' xNumer+1 lands in column d.
                TabNaglowek(0) = "2.Należności z tytułu członkowstwa w rolniczej spółdzielni produkcyjnej lub innej spółdzielni zajmującej się produkcją rolną oraz zasiłki pieniężne z ubezpieczenia społecznego"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = ""
                TabNaglowek(3) = CStr(xNumer + 1)
                TabNaglowek(4) = ""
                TabNaglowek(5) = CStr(xNumer + 2)
                Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
                Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, 0, xNumer + 1, 0, xNumer + 2}, TabPozycje)

        End Select


        ' Y and xNumer advance outside the Select here. For a version outside 17 to 19, the row
        ' outline is still drawn and its height and three numbers are still used.
        Y = Y + Szerokosc
        xNumer = xNumer + 3
        Szerokosc = 30
        Me.DekTabLine(G, Y, Szerokosc, cols, True)
        Select Case Me.DeklaracjaWersja
            Case 17, 18, 19
                ReDim TabNaglowek(5)
                ' Row 3 leaves costs empty but fills the exempt-income column e, using four
                ' fields: b, d, e and f.
                TabNaglowek(0) = "3.Emerytury - renty zagraniczne"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = ""
                TabNaglowek(3) = CStr(xNumer + 1)
                TabNaglowek(4) = CStr(xNumer + 2)
                TabNaglowek(5) = CStr(xNumer + 3)
                Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
                Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, 0, xNumer + 1, xNumer + 2, xNumer + 3}, TabPozycje)
                ' Unlike rows 2, 4 and 5, this row moves Y and xNumer inside the Select, so only
                ' versions 17 to 19 step past it.
                Y = Y + Szerokosc
                xNumer = xNumer + 4
        End Select


        Szerokosc = 30
        Me.DekTabLine(G, Y, Szerokosc, cols, True)
        Select Case Me.DeklaracjaWersja
            Case 17, 18, 19
                ReDim TabNaglowek(5)
                TabNaglowek(0) = "4.Należności za pracę przypadające tymczasowo aresztowanym lub skazanym"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = ""
                TabNaglowek(3) = CStr(xNumer + 1)
                TabNaglowek(4) = ""
                TabNaglowek(5) = CStr(xNumer + 2)
                Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
                Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, 0, xNumer + 1, 0, xNumer + 2}, TabPozycje)
        End Select

        Y = Y + Szerokosc
        xNumer = xNumer + 3

        Szerokosc = 30
        Me.DekTabLine(G, Y, Szerokosc, cols, True)
        Select Case Me.DeklaracjaWersja
            Case 17, 18, 19
                ReDim TabNaglowek(5)
                TabNaglowek(0) = "5.Świadczenia wypłacone z Funduszów: Pracy i Gwarantowanych Świadczeń Pracowniczych"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = ""
                TabNaglowek(3) = CStr(xNumer + 1)
                TabNaglowek(4) = ""
                TabNaglowek(5) = CStr(xNumer + 2)
                Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
                Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, 0, xNumer + 1, 0, xNumer + 2}, TabPozycje)
        End Select

        Y = Y + Szerokosc
        xNumer = xNumer + 3

        ' Rows 6 to 10 and the four contribution boxes exist only in the 17 to 19 branch. Other
        ' versions close the frame right after row 5.
        Select Case Me.DeklaracjaWersja
            Case 17, 18, 19
                Szerokosc = 45
                Me.DekTabLine(G, Y, Szerokosc, cols, True)
                ReDim TabNaglowek(5)
                ' Rows 6 to 9 fill columns b, c, d and f, using four fields each. Column e stays
                ' empty.
                TabNaglowek(0) = "6.Działalność wykonywana osobiście , o której mowa w art.13 pkt 2,4,6 " & _
                "(z wyjątkiem czynności wymienionych w wierszu 7) i 7 9 ustawy, " & _
                "w tym z umowy zlecenia i o dzieło"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = CStr(xNumer + 1)
                TabNaglowek(3) = CStr(xNumer + 2)
                TabNaglowek(4) = ""
                TabNaglowek(5) = CStr(xNumer + 3)
                Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
                Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, xNumer + 1, xNumer + 2, 0, xNumer + 3}, TabPozycje)
                Y = Y + Szerokosc
                xNumer = xNumer + 4


                Szerokosc = 45
                Me.DekTabLine(G, Y, Szerokosc, cols, True)
                ReDim TabNaglowek(5)
                ' Row 7 is 45 units tall, like row 6, because its description runs to more lines
                ' than the 30-unit rows.
                TabNaglowek(0) = "7.Czynności związane z pełnieniem obowiązków społecznych lub obywatelskich (art.13 pkt 5 i6 ustawy). Należy wpisać kwotę wynikającą z PIT-R"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = CStr(xNumer + 1)
                TabNaglowek(3) = CStr(xNumer + 2)
                TabNaglowek(4) = ""
                TabNaglowek(5) = CStr(xNumer + 3)
                Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
                Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, xNumer + 1, xNumer + 2, 0, xNumer + 3}, TabPozycje)

                Y = Y + Szerokosc
                xNumer = xNumer + 4
                Szerokosc = 30
                Me.DekTabLine(G, Y, Szerokosc, cols, True)
                ReDim TabNaglowek(5)
                TabNaglowek(0) = "8.Prawa autorskie i inne prawa, o których mowa w art.18 ustawy"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = CStr(xNumer + 1)
                TabNaglowek(3) = CStr(xNumer + 2)
                TabNaglowek(4) = ""
                TabNaglowek(5) = CStr(xNumer + 3)
                Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
                Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, xNumer + 1, xNumer + 2, 0, xNumer + 3}, TabPozycje)
                Y = Y + Szerokosc
                xNumer = xNumer + 4

                Szerokosc = 30
                Me.DekTabLine(G, Y, Szerokosc, cols, True)
                ReDim TabNaglowek(5)
                TabNaglowek(0) = "9.Nalezności wynikające z umowy aktywizacyjnej"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = CStr(xNumer + 1)
                TabNaglowek(3) = CStr(xNumer + 2)
                TabNaglowek(4) = ""
                TabNaglowek(5) = CStr(xNumer + 3)
                Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
                Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, xNumer + 1, xNumer + 2, 0, xNumer + 3}, TabPozycje)
                Y = Y + Szerokosc
                xNumer = xNumer + 4


                Szerokosc = 30
                Me.DekTabLine(G, Y, Szerokosc, cols, True)
                ReDim TabNaglowek(5)
                ' Row 10 has no costs column but does fill exempt income, matching the field
                ' layout of row 3.
                TabNaglowek(0) = "10. Inne źródła"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = ""
                TabNaglowek(3) = CStr(xNumer + 1)
                TabNaglowek(4) = CStr(xNumer + 2)
                TabNaglowek(5) = CStr(xNumer + 3)
                Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
                Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, 0, xNumer + 1, xNumer + 2, xNumer + 3}, TabPozycje)
                Y = Y + Szerokosc
                xNumer = xNumer + 4

                ' Each contribution box is a DekRamka2 whose value part starts at cols(3), so its
                ' label spans columns a to c. Each box takes one field and moves Y by
                ' DekRamkaHeight.
                Me.DekRamka2(G, Y, cols(3), _
                "Składki na ubezpieczenia społeczne,o których mowa w przepisach ustawy, podlegające odliczeniu od dochodu", _
                CStr(xNumer), -1, 2)
                Y = Y + Me.DekRamkaHeight
                xNumer = xNumer + 1

                Me.DekRamka2(G, Y, cols(3), _
                "       w tym zagraniczne, o których mowa w art.26 ust.1 pkt2a ustawy", _
                CStr(xNumer), -1, 2)
                Y = Y + Me.DekRamkaHeight
                xNumer = xNumer + 1


                ' With StartNumer 35 the four boxes take 75 to 78. These are the positions
                ' footnote 6 on page 2 names for versions 18 and 19.
                Me.DekRamka2(G, Y, cols(3), _
                "Składki na ubezpieczenie zdrowotne, o których mowa w przepisach ustawy, " & _
                "podlegające odliczeniu od podatku", _
                CStr(xNumer), -1, 2)
                Y = Y + Me.DekRamkaHeight
                xNumer = xNumer + 1

                Me.DekRamka2(G, Y, cols(3), _
                "       w tym zagraniczne, o których mowa w art.27b ust.1 pkt2 ustawy", _
                CStr(xNumer), -1, 2)
                Y = Y + Me.DekRamkaHeight
                xNumer = xNumer + 1
        End Select

        If WydrukBezWypelnien = False Then
            ' Shades the strip left of cols(0) from below the title down to the final Y, stopping
            ' one unit short of cols(0).
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, YPocz + tempNaglowek, Me.cols(0) - 1, Y - YPocz - tempNaglowek)
        End If

        ' The frame runs from YPocz to the final Y and is drawn after the fills, so its lines
        ' paint over them.
        G.DrawRectangle(Me.DekPen, 0, YPocz, PageWidth, Y - YPocz)
    End Sub

    ''' <summary>
    ''' First half of part E, used from version 20 on. It draws the same title, header and letter
    ''' rows as Dek_E2 without version switches, then only rows 1 and 2, inside its own frame. It
    ''' uses StartNumer to StartNumer+9: five fields in row 1, two in the sub-row and three in row
    ''' 2. StartNumer 25 therefore ends at 34 and StartNumer 29 at 38, and the callers start
    ''' Dek_E3_2 at 35 and 39.
    ''' </summary>
    Private Sub Dek_E3_1(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, _
   ByVal StartNumer As Integer, ByVal OdnosnikStart As Integer)
        Dim TabNaglowek() As String, TabPozycje(), xNumer, Szerokosc As Integer
        Dim YPocz As Integer
        Dim tempNaglowek As Integer
        YPocz = Y
        tempNaglowek = 25

        ' Shades the same 60-unit block as Dek_E2: title 25, header 25 and letter row 10.
        If WydrukBezWypelnien = False Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, tempNaglowek + 25 + 10)
        End If

        Me.DekDrawString(G, Litera & ". DOCHODY PODATNIKA, POBRANE ZALICZKI ORAZ POBRANE SKŁADKI", _
        DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)

        Me.DrawString(G, CStr(OdnosnikStart + 2) & ")", Me.Fonts(Print.enStandardFont.Tekst6), _
        G.MeasureString(Litera & ". DOCHODY PODATNIKA, POBRANE ZALICZKI ORAZ POBRANE SKŁADKI", _
        DekFontNaglowekB).Width + 10, Y + 0, HorizontalAlignment.Left)

        Y = Y + tempNaglowek
        Szerokosc = 25

        Me.DekTabLine(G, Y, Szerokosc, cols, False)
        ReDim TabNaglowek(-1)

        ReDim TabNaglowek(5)
        TabNaglowek(0) = "Źródła przychodów"
        TabNaglowek(1) = "Przychód " & CStr(OdnosnikStart) & ")"
        TabNaglowek(2) = "Koszty uzyskania  " & CStr(OdnosnikStart + 1) & ")"
        TabNaglowek(3) = "Dochód"
        TabNaglowek(4) = "Dochód zwolniony"
        TabNaglowek(5) = "Zaliczka pobrana"

        Me.DekTabHeader(G, Y, cols, TabNaglowek, Me.DekFont)

        ReDim TabNaglowek(5)

        TabNaglowek(0) = ""
        TabNaglowek(1) = ""
        TabNaglowek(2) = "przychodów"
        TabNaglowek(3) = "(b-c)"
        TabNaglowek(4) = "od podatku " & CStr(OdnosnikStart) & ")"
        TabNaglowek(5) = "przez płatnika"

        Me.DekTabHeader(G, Y + 10, cols, TabNaglowek, Me.DekFont)

        Y = Y + Szerokosc
        Szerokosc = 10

        Me.DekTabLine(G, Y, Szerokosc, cols, False)
        ReDim TabNaglowek(5)
        TabNaglowek(0) = "a"
        TabNaglowek(1) = "b"
        TabNaglowek(2) = "c"
        TabNaglowek(3) = "d"
        TabNaglowek(4) = "e"
        TabNaglowek(5) = "f"
        Me.DekTabHeader(G, Y, cols, TabNaglowek, Me.Fonts(Print.enStandardFont.Tekst6))
        Y = Y + Szerokosc

        ' Unlike Dek_E2, TabPozycje is filled for every version, so each call below gets five
        ' entries.
        ReDim TabPozycje(4)
        TabPozycje(0) = 2
        TabPozycje(1) = 2
        TabPozycje(2) = 2
        TabPozycje(3) = 2
        TabPozycje(4) = 0


        xNumer = StartNumer

        Szerokosc = 100

        Me.DekTabLine(G, Y, Szerokosc, cols, True)
        ' Versions 17 to 19 open row 1 with "Wynagrodzenia" and versions 20 to 22 with
        ' "Należności". The five field numbers are the same either way.
        Select Case Me.DeklaracjaWersja
            Case 17, 18, 19

                ReDim TabNaglowek(5)
                TabNaglowek(0) = "1. Wynagrodzenia ze stosunku: pracy, służbowego, spółdzielczego i z pracy " & _
                "nakładczej, a także zasiłki pieniężne z ubezpieczenia społecznego wypłacone przez zakład pracy, " & _
                "o którym mowa w art.31 ustawy oraz płatników, o których mowa w art.42e ust.1 ustawy"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = CStr(xNumer + 1)
                TabNaglowek(3) = CStr(xNumer + 2)
                TabNaglowek(4) = CStr(xNumer + 3)
                TabNaglowek(5) = CStr(xNumer + 4)
            Case 20, 21, 22

                ReDim TabNaglowek(5)
                TabNaglowek(0) = "1. Należności ze stosunku: pracy, służbowego, spółdzielczego i z pracy " & _
                "nakładczej, a także zasiłki pieniężne z ubezpieczenia społecznego wypłacone przez zakład pracy, " & _
                "o którym mowa w art.31 ustawy oraz płatników, o których mowa w art.42e ust.1 ustawy"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = CStr(xNumer + 1)
                TabNaglowek(3) = CStr(xNumer + 2)
                TabNaglowek(4) = CStr(xNumer + 3)
                TabNaglowek(5) = CStr(xNumer + 4)
        End Select

        Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
        Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, xNumer + 1, xNumer + 2, xNumer + 3, xNumer + 4}, TabPozycje)

        ' The note names position xNumer+5. That is 30 for versions 20 and 21 (StartNumer 25) and
        ' 34 for version 22 (StartNumer 29), hence the separate version 22 case.
        Select Case Me.DeklaracjaWersja
            Case 17, 18, 19

                ReDim TabNaglowek(5)
                TabNaglowek(0) = "W poz.40 należy wykazać przychody, do których zastosowano odliczenie kosztów uzyskania przychodów na podstawie art.22 ust.9 pkt 3 ustawy"
                TabNaglowek(1) = CStr(xNumer + 5)
                TabNaglowek(2) = CStr(xNumer + 6)
                TabNaglowek(3) = ""
                TabNaglowek(4) = ""
                TabNaglowek(5) = ""
            Case 20, 21

                ReDim TabNaglowek(5)
                TabNaglowek(0) = "W poz.30 należy wykazać przychody, do których zastosowano odliczenie kosztów uzyskania przychodów na podstawie art.22 ust.9 pkt 3 ustawy"
                TabNaglowek(1) = CStr(xNumer + 5)
                TabNaglowek(2) = CStr(xNumer + 6)
                TabNaglowek(3) = ""
                TabNaglowek(4) = ""
                TabNaglowek(5) = ""

            Case 22

                ReDim TabNaglowek(5)
                TabNaglowek(0) = "W poz.34 należy wykazać przychody, do których zastosowano odliczenie kosztów uzyskania przychodów na podstawie art.22 ust.9 pkt 3 ustawy"
                TabNaglowek(1) = CStr(xNumer + 5)
                TabNaglowek(2) = CStr(xNumer + 6)
                TabNaglowek(3) = ""
                TabNaglowek(4) = ""
                TabNaglowek(5) = ""

        End Select
        Dim YOdstepProc As Integer
        YOdstepProc = 50
        ' Same sub-row geometry as in Dek_E2: a divider at Y+50 over columns b and c, text 10
        ' units below it, and values at the divider's Y.
        G.DrawLine(Me.DekPen, cols(1), Y + YOdstepProc, cols(3), Y + YOdstepProc)
        Me.DekTabText(G, Y + YOdstepProc + 10, 50, cols, TabNaglowek, Me.DekFont)
        Me.DekTabValue(G, Y + YOdstepProc, 50, cols, New Integer() {xNumer + 5, xNumer + 6}, Nothing)

        xNumer = xNumer + 7


        ' Row 2 is the last row of this half. The remaining rows 3 to 10 continue in Dek_E3_2 with
        ' the next free number.
        Y = Y + Szerokosc
        Szerokosc = 45
        Me.DekTabLine(G, Y, Szerokosc, cols, True)
        ReDim TabNaglowek(5)
        TabNaglowek(0) = "2.Należności z tytułu członkowstwa w rolniczej spółdzielni produkcyjnej lub innej spółdzielni zajmującej się produkcją rolną oraz zasiłki pieniężne z ubezpieczenia społecznego"
        TabNaglowek(1) = CStr(xNumer)
        TabNaglowek(2) = ""
        TabNaglowek(3) = CStr(xNumer + 1)
        TabNaglowek(4) = ""
        TabNaglowek(5) = CStr(xNumer + 2)
        Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
        Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, 0, xNumer + 1, 0, xNumer + 2}, TabPozycje)

        Y = Y + Szerokosc
        xNumer = xNumer + 3
        If WydrukBezWypelnien = False Then
            ' Shades the left strip from below the title to the bottom of row 2, then the frame
            ' closes this half on its own.
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, YPocz + tempNaglowek, Me.cols(0) - 1, Y - YPocz - tempNaglowek)
        End If

        G.DrawRectangle(Me.DekPen, 0, YPocz, PageWidth, Y - YPocz)
    End Sub

    ''' <summary>
    ''' Second half of part E for versions 20 to 22: rows 3 to 10 and the four contribution boxes,
    ''' with no title or column header, so drawing starts directly at Y. StartNumer 35 gives fields
    ''' 35 to 69 with boxes 66 to 69. StartNumer 39 gives 39 to 73 with boxes 70 to 73, the ranges
    ''' named in footnotes 6 and 9.
    ''' </summary>
    Private Sub Dek_E3_2(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, _
   ByVal StartNumer As Integer, ByVal OdnosnikStart As Integer)
        Dim TabNaglowek() As String, TabPozycje(), xNumer, Szerokosc As Integer
        Dim YPocz As Integer
        Dim tempNaglowek As Integer
        YPocz = Y
        ' There is no title band, so the left-strip fill at the end starts at YPocz itself.
        tempNaglowek = 0

        ReDim TabNaglowek(-1)

        xNumer = StartNumer
        ReDim TabPozycje(4)
        TabPozycje(0) = 2
        TabPozycje(1) = 2
        TabPozycje(2) = 2
        TabPozycje(3) = 2
        ' Same column layout as in the other halves: entries for columns b to e are 2 and column f
        ' gets 0.
        TabPozycje(4) = 0
        Szerokosc = 30
        Me.DekTabLine(G, Y, Szerokosc, cols, True)

        ReDim TabNaglowek(5)
        TabNaglowek(0) = "3.Emerytury - renty zagraniczne"
        TabNaglowek(1) = CStr(xNumer)
        TabNaglowek(2) = ""
        TabNaglowek(3) = CStr(xNumer + 1)
        TabNaglowek(4) = CStr(xNumer + 2)
        TabNaglowek(5) = CStr(xNumer + 3)
        Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
        Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, 0, xNumer + 1, xNumer + 2, xNumer + 3}, TabPozycje)
        Y = Y + Szerokosc
        xNumer = xNumer + 4


        Szerokosc = 30
        Me.DekTabLine(G, Y, Szerokosc, cols, True)

        ReDim TabNaglowek(5)
        TabNaglowek(0) = "4.Należności za pracę przypadające tymczasowo aresztowanym lub skazanym"
        TabNaglowek(1) = CStr(xNumer)
        TabNaglowek(2) = ""
        TabNaglowek(3) = CStr(xNumer + 1)
        TabNaglowek(4) = ""
        TabNaglowek(5) = CStr(xNumer + 2)
        Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
        Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, 0, xNumer + 1, 0, xNumer + 2}, TabPozycje)

        Y = Y + Szerokosc
        xNumer = xNumer + 3

        Szerokosc = 30
        Me.DekTabLine(G, Y, Szerokosc, cols, True)

        ReDim TabNaglowek(5)
        TabNaglowek(0) = "5.Świadczenia wypłacone z Funduszów: Pracy i Gwarantowanych Świadczeń Pracowniczych"
        TabNaglowek(1) = CStr(xNumer)
        TabNaglowek(2) = ""
        TabNaglowek(3) = CStr(xNumer + 1)
        TabNaglowek(4) = ""
        TabNaglowek(5) = CStr(xNumer + 2)
        Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
        Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, 0, xNumer + 1, 0, xNumer + 2}, TabPozycje)

        Y = Y + Szerokosc
        xNumer = xNumer + 3

        Szerokosc = 45
        Me.DekTabLine(G, Y, Szerokosc, cols, True)
        ReDim TabNaglowek(5)
        TabNaglowek(0) = "6.Działalność wykonywana osobiście , o której mowa w art.13 pkt 2,4,6 " & _
        "(z wyjątkiem czynności wymienionych w wierszu 7) i 7 9 ustawy, " & _
        "w tym z umowy zlecenia i o dzieło"
        TabNaglowek(1) = CStr(xNumer)
        TabNaglowek(2) = CStr(xNumer + 1)
        TabNaglowek(3) = CStr(xNumer + 2)
        TabNaglowek(4) = ""
        TabNaglowek(5) = CStr(xNumer + 3)
        Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
        Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, xNumer + 1, xNumer + 2, 0, xNumer + 3}, TabPozycje)
        Y = Y + Szerokosc
        xNumer = xNumer + 4


        Szerokosc = 45
        Me.DekTabLine(G, Y, Szerokosc, cols, True)
        ReDim TabNaglowek(5)
        TabNaglowek(0) = "7.Czynności związane z pełnieniem obowiązków społecznych lub obywatelskich (art.13 pkt 5 i6 ustawy). Należy wpisać kwotę wynikającą z PIT-R"
        TabNaglowek(1) = CStr(xNumer)
        TabNaglowek(2) = CStr(xNumer + 1)
        TabNaglowek(3) = CStr(xNumer + 2)
        TabNaglowek(4) = ""
        TabNaglowek(5) = CStr(xNumer + 3)
        Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
        Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, xNumer + 1, xNumer + 2, 0, xNumer + 3}, TabPozycje)

        Y = Y + Szerokosc
        xNumer = xNumer + 4
        Szerokosc = 30
        ' Row 8's lines are drawn 30 + 35 = 65 units tall so they also frame the 35-unit note band
        ' added beneath it. Y itself moves only 30 here.
        Me.DekTabLine(G, Y, Szerokosc + 35, cols, True)
        ReDim TabNaglowek(5)
        TabNaglowek(0) = "8.Prawa autorskie i inne prawa, o których mowa w art.18 ustawy"
        TabNaglowek(1) = CStr(xNumer)
        ' Here row 8 fills columns b, d and f with three fields, unlike the four-field row 8 of
        ' Dek_E2. This is why xNumer advances by 3.
        TabNaglowek(2) = ""
        TabNaglowek(3) = CStr(xNumer + 1)
        TabNaglowek(4) = ""
        TabNaglowek(5) = CStr(xNumer + 2)
        Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
        Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, 0, xNumer + 1, 0, xNumer + 2}, TabPozycje)
        Y = Y + Szerokosc
        xNumer = xNumer + 3
        Szerokosc = 35
        ' Divider under row 8 across columns b and c, above where the note's two fields go.
        G.DrawLine(Me.DekPen, cols(1), Y, cols(3), Y)

        ' Only the position number in the note changes. For StartNumer 39, rows 3 to 8 take 39 to
        ' 42, 43 to 45, 46 to 48, 49 to 52, 53 to 56 and 57 to 59, so xNumer is 60. For StartNumer
        ' 35 the same steps give 56.
        Select Case Me.DeklaracjaWersja
            Case 22
                ReDim TabNaglowek(5)
                TabNaglowek(0) = " W poz.60 nalezy wykazac przychody, do ktorych zastosowano koszty uzyskania przychodow na podst. art.22 ust.9 pkt.1-3 ustawy"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = CStr(xNumer + 1)
                TabNaglowek(3) = ""
                TabNaglowek(4) = ""
                TabNaglowek(5) = ""
                Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
            Case Else
                ReDim TabNaglowek(5)
                TabNaglowek(0) = " W poz.56 nalezy wykazac przychody, do ktorych zastosowano koszty uzyskania przychodow na podst. art.22 ust.9 pkt.1-3 ustawy"
                TabNaglowek(1) = CStr(xNumer)
                TabNaglowek(2) = CStr(xNumer + 1)
                TabNaglowek(3) = ""
                TabNaglowek(4) = ""
                TabNaglowek(5) = ""

                Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)

        End Select
        ' Values are drawn only in columns b and c. The three zeros match the empty labels set for
        ' columns d to f.
        Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, xNumer + 1, 0, 0, 0}, TabPozycje)

        Y = Y + Szerokosc
        ' The note band uses two fields, so row 9 starts at 62 for version 22 and 58 for
        ' StartNumer 35.
        xNumer = xNumer + 2
        Szerokosc = 30
        Me.DekTabLine(G, Y, Szerokosc, cols, True)
        ReDim TabNaglowek(5)
        TabNaglowek(0) = "9.Nalezności wynikające z umowy aktywizacyjnej"
        TabNaglowek(1) = CStr(xNumer)
        TabNaglowek(2) = CStr(xNumer + 1)
        TabNaglowek(3) = CStr(xNumer + 2)
        TabNaglowek(4) = ""
        TabNaglowek(5) = CStr(xNumer + 3)
        Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
        Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, xNumer + 1, xNumer + 2, 0, xNumer + 3}, TabPozycje)
        Y = Y + Szerokosc
        xNumer = xNumer + 4


        Szerokosc = 30
        Me.DekTabLine(G, Y, Szerokosc, cols, True)
        ReDim TabNaglowek(5)
        TabNaglowek(0) = "10. Inne źródła"
        TabNaglowek(1) = CStr(xNumer)
        TabNaglowek(2) = ""
        TabNaglowek(3) = CStr(xNumer + 1)
        TabNaglowek(4) = CStr(xNumer + 2)
        TabNaglowek(5) = CStr(xNumer + 3)
        Me.DekTabText(G, Y, Szerokosc, cols, TabNaglowek, Me.DekFont)
        Me.DekTabValue(G, Y, Szerokosc, cols, New Integer() {xNumer, 0, xNumer + 1, xNumer + 2, xNumer + 3}, TabPozycje)
        Y = Y + Szerokosc
        xNumer = xNumer + 4

        ' These four boxes take 70 to 73 for version 22 and 66 to 69 for StartNumer 35. xNumer
        ' ends one past the last, which is the number DekPage2 passes to Dek_F.
        Me.DekRamka2(G, Y, cols(3), _
        "Składki na ubezpieczenia społeczne,o których mowa w przepisach ustawy, podlegające odliczeniu od dochodu", _
        CStr(xNumer), -1, 2)
        Y = Y + Me.DekRamkaHeight
        xNumer = xNumer + 1

        Me.DekRamka2(G, Y, cols(3), _
        "       w tym zagraniczne, o których mowa w art.26 ust.1 pkt2a ustawy", _
        CStr(xNumer), -1, 2)

        Y = Y + Me.DekRamkaHeight
        xNumer = xNumer + 1


        Me.DekRamka2(G, Y, cols(3), _
        "Składki na ubezpieczenie zdrowotne, o których mowa w przepisach ustawy, " & _
        "podlegające odliczeniu od podatku", _
        CStr(xNumer), -1, 2)
        Y = Y + Me.DekRamkaHeight
        xNumer = xNumer + 1

        Me.DekRamka2(G, Y, cols(3), _
        "       w tym zagraniczne, o których mowa w art.27b ust.1 pkt2 ustawy", _
        CStr(xNumer), -1, 2)
        Y = Y + Me.DekRamkaHeight
        xNumer = xNumer + 1
        If WydrukBezWypelnien = False Then
            ' Because tempNaglowek is 0, the left strip is shaded over the whole height of this
            ' half.
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, YPocz + tempNaglowek, Me.cols(0) - 1, Y - YPocz - tempNaglowek)
        End If

        G.DrawRectangle(Me.DekPen, 0, YPocz, PageWidth, Y - YPocz)
    End Sub


    ''' <summary>
    ''' Draws part F as four stacked rows of DekRamkaHeight: the title, two amount boxes (StartNumer
    ''' and StartNumer+1), and a yes/no choice stored in field StartNumer+2. It then moves Y down
    ''' four rows. DekPage2 passes the number after the last part E field (79, 70 or 74) and starts
    ''' part G three higher.
    ''' </summary>
    Private Sub Dek_F(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, _
    ByVal StartNumer As Integer)

        Dim intScale As Integer
        Dim arrPos(), arrPosY() As Integer
        intScale = Me.Scale(10)


        If WydrukBezWypelnien = False Then
            ' Shades the whole part, then repaints rows 2 to 4 white right of DekRamkaLeft. Only
            ' the title row and the left strip stay shaded.
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 4 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight * 3)
        End If

        G.DrawRectangle(Me.DekPen, 0, Y, PageWidth, 4 * DekRamkaHeight)
        Me.DekDrawString(G, Litera & ". INFORMACJA O PRZYCHODACH ZWOLNIONYCH OD PODATKU ORAZ O ZAŁĄCZNIKU", _
        DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)

        Me.DekRamka2(G, Y + DekRamkaHeight, cols(3), _
        "Przychody otrzymywane z zagranicy, o których mowa w art.21 ust.1 pkt 74 ustawy, " & _
        "między innymi renty inwalidzkie z tytułu inwalidztwa wojennnego", CStr(StartNumer), -1, 2)

        Me.DekRamka2(G, Y + (DekRamkaHeight * 2), cols(3), _
        "Przychody pochodzące ze środków bezzwrotnej pomocy zagranicznej, " & _
        "o której mowa w art.21 ust.1 pkt 46 ustawy", _
        CStr(StartNumer + 1), -1, 2)

        ' The last row is not drawn through DekRamka2, so its top line and left edge at
        ' DekRamkaLeft are drawn here by hand.
        G.DrawLine(Me.DekPen, DekRamkaLeft, Y + (3 * DekRamkaHeight), PageWidth, Y + (3 * DekRamkaHeight))
        G.DrawLine(Me.DekPen, DekRamkaLeft, Y + (3 * DekRamkaHeight), DekRamkaLeft, Y + (4 * DekRamkaHeight))
        Me.DekDrawString(G, CStr(StartNumer + 2) & ". Do niniejszej deklaracji dołączono informację PIT-R", _
        DekRamkaLeft, Y + (3 * DekRamkaHeight), HorizontalAlignment.Left)
        ReDim arrPos(1)
        arrPos(0) = Scale(40)
        arrPos(1) = Scale(80)
        ReDim arrPosY(1)
        ' 3.5 rows down puts both squares in the middle of the fourth row. The product is a Double
        ' rounded on assignment: DekRamkaHeight 25 gives 87.5, which becomes 88.
        arrPosY(0) = Y + (DekRamkaHeight * 3.5)
        arrPosY(1) = Y + (DekRamkaHeight * 3.5)
        Me.DekKwadrat(G, arrPos(0), arrPosY(0), "1. tak")
        Me.DekKwadrat(G, arrPos(1), arrPosY(1), "2. nie")
        ' DekDrawValueKwadrat gets the same x and y arrays as the two DekKwadrat calls, so
        ' whatever it draws for field StartNumer+2 lines up with them: entry 0 is "1. tak" and
        ' entry 1 is "2. nie".
        Me.DekDrawValueKwadrat(G, StartNumer + 2, arrPos, arrPosY)

        Y = Y + 4 * DekRamkaHeight

    End Sub

    ''' <summary>
    ''' Page 1 draws the header, title, year box, legal description and the version-specific
    ''' sections for filing place, payer, taxpayer and part D. For versions 20 and 21 it also draws
    ''' the first half of part E. For a version outside 18 to 22 it draws only the header, title,
    ''' description and form number.
    ''' </summary>
    Protected Overrides Sub DekPage1(ByVal G As Graphics)
        Dim Y As Integer, i As Integer
        Dim arrSkladajacy(7) As String
        Dim arrIloscLinii() As Integer

        Y = 0
        Me.Dek_Header(G, Y, "PIT-11")

        ' Y is not changed between these two title lines here, so their vertical spacing is left
        ' to DrawString.
        Me.DrawString(G, "INFORMACJA O DOCHODACH ORAZ O POBRANYCH ", DekFontNaglowekB, Scale(70), Y, HorizontalAlignment.Center)
        Me.DrawString(G, "ZALICZKACH NA PODATEK DOCHODOWY", DekFontNaglowekB, Scale(70), Y, HorizontalAlignment.Center)
        Y = Y + 10
        Select Case Me.DeklaracjaWersja
            Case 18, 19, 20, 21, 22
                Me.DrawString(G, "w roku", Me.DekFontNaglowekB, Scale(20), Y + 0, HorizontalAlignment.Left)
                i = Scale(80)

                ' Moves up 8 so the year box lines up with the "w roku" label. The later +8
                ' cancels this. Starting from Y0+10, the box top is Y0+2 and the next section
                ' begins at Y0+10+DekRamkaHeight. Versions that skip this branch get
                ' Y0+18+DekRamkaHeight instead.
                Y = Y - 8
                G.DrawRectangle(Me.DekPen, i, Y, Scale(40), Me.DekRamkaHeight)
                Me.DekDrawString(G, "4. rok", i, Y + 0, HorizontalAlignment.Left)

                ' DekFontValue is an instance member read by DekDrawValue. It is switched to the
                ' large font only for field 4 and set back straight after, so later values on the
                ' page are drawn in the normal font.
                Me.DekFontValue = Me.DekFontValueLarge
                Me.DekDrawValue(G, 4, i, Y + 0, ContentAlignment.TopLeft)
                Me.DekFontValue = Me.DekFontValueNormal
        End Select
        Y = Y + (Me.DekRamkaHeight + 8)
        ' Entries 0 to 3 are the labels and entries 4 to 7 their texts in the same order.
        ' arrIloscLinii holds one line count per label/text pair: 3 for the legal basis, 1 for the
        ' payer sentence, 4 for the deadline and 2 for the recipient.
        arrSkladajacy(0) = "Podstawa prawna"
        arrSkladajacy(1) = "Składający:"
        arrSkladajacy(2) = "Termin doręczenia:"
        arrSkladajacy(3) = "Otrzymuje:"
        arrSkladajacy(4) = "Art.39 ust.1 i art.42 ust 2 pkt 1 ustawy " & _
        "z dnia 26 lipca 1991 r. o podatku dochodowym od osób fizycznych (Dz.U. z 2000 r. Nr 14, " & _
        "poz.176, z póź.zm.),zwanej dalej 'ustawą'."
        arrSkladajacy(5) = "Płatnik podatku dochodowego od osób fizycznych."
        arrSkladajacy(6) = "Do końca lutego roku następującego po roku podatkowym. W przypadku, gdy " & _
        "w trakcie roku podatkowego ustał obowiązek poboru zaliczki przez płatników, o których mowa " & _
        "w art.39 ust.1 - do dnia 15 miesiąca następującego po miesiącu, w którym pobrana " & _
        "została ostatnia zaliczka; w przypadku zaprzestania działalności przez płatników, " & _
        "o  których mowa w art.41 ust.1 przed 31 stycznia roku następującego po roku podatkowym - do dnia " & _
        "zaprzestania tej działalności."
        arrSkladajacy(7) = "Podatnik oraz urząd skarbowy 2) według miejsca zamieszkania podatnika, a w " & _
        "przypadku podatników, o których mowa w art.3 ust.2a ustawy, urząd skarbowy w sprawach " & _
        "opodatkowania osób zagranicznych."

        ReDim arrIloscLinii(3)
        arrIloscLinii(0) = 3
        arrIloscLinii(1) = 1
        arrIloscLinii(2) = 4
        arrIloscLinii(3) = 2

        ' Versions 21 and 22 reserve 6 lines instead of 4 for the deadline text, which is
        ' considerably longer in their branch below.
        Select Case Me.DeklaracjaWersja
            Case 21, 22
                ReDim arrIloscLinii(3)
                arrIloscLinii(0) = 3
                arrIloscLinii(1) = 1
                arrIloscLinii(2) = 6
                arrIloscLinii(3) = 2
        End Select
        ' Only versions 18 to 22 replace texts 4 and 6. Versions 20 to 22 also drop the colon from
        ' the "Otrzymuje" label. Any other version keeps the defaults set above.
        Select Case Me.DeklaracjaWersja
            Case 18, 19

                arrSkladajacy(4) = "Art.39a ust.1, art.42 ust.2 pkt.1 art.42e ust.6 ustawy " & _
                "z dnia 26 lipca 1991 o podatku dochodowym od osób fizycznych (Dz.U. z 2010r. Nr 51, " & _
                "poz.307 z późń.zm.), zwanej dalej 'ustawą';art.35a ust.5 ustawy, w brzmieniu " & _
                "obowiązującym przed dniem 26 października 2007 r 1)"
                arrSkladajacy(6) = "Do końca lutego roku następującego po roku podatkowym. W przypadku, gdy " & _
                "w trakcie roku podatkowego ustał obowiązek poboru zaliczki przez płatników, o których mowa " & _
                "w art.39 ust.1 ustawy - w terminie 14 dni od złożenia pisemnego wniosku przez podatnika;a w przypadku " & _
                "zaprzestania działalności przez płatników, " & _
                "o  których mowa w art.41 ust.1 przed końcem lutego roku następującego po roku podatkowym - do dnia " & _
                "zaprzestania tej działalności."

            Case 20
                arrSkladajacy(3) = "Otrzymuje"
                arrSkladajacy(4) = "Art.39a ust.1, art.42 ust.2 pkt.1 art.42e ust.6 ustawy " & _
                "z dnia 26 lipca 1991 o podatku dochodowym od osób fizycznych (Dz.U. z 2012r. poz.361 z późń.zm.), " & _
                "zwanej dalej 'ustawą';art.35a ust.5 ustawy, w brzmieniu " & _
                "obowiązującym przed dniem 26 października 2007 r 1)"
                arrSkladajacy(6) = "Do końca lutego roku następującego po roku podatkowym. W przypadku, gdy " & _
                "w trakcie roku podatkowego ustał obowiązek poboru zaliczki przez płatników, o których mowa " & _
                "w art.39 ust.1 ustawy - w terminie 14 dni od złożenia pisemnego wniosku przez podatnika;a w przypadku " & _
                "zaprzestania działalności przez płatników, " & _
                "o  których mowa w art.41 ust.1 przed końcem lutego roku następującego po roku podatkowym - do dnia " & _
                "zaprzestania tej działalności."

            Case 21, 22
                arrSkladajacy(3) = "Otrzymuje"
                arrSkladajacy(4) = "Art.39a ust.1, art.42 ust.2 pkt.1 art.42e ust.6 ustawy " & _
                "z dnia 26 lipca 1991 o podatku dochodowym od osób fizycznych (Dz.U. z 2012r. poz.361 z późń.zm.), " & _
                "zwanej dalej 'ustawą';art.35a ust.5 ustawy, w brzmieniu " & _
                "obowiązującym przed dniem 26 października 2007 r 1)"
                arrSkladajacy(6) = "Do końca lutego roku następującego po roku podatkowym – " & _
                "wyłącznie dla informacji składanych urzędowi skarbowemu za pomocą środków komunikacji " & _
                "elektronicznej lub podatnikowi; do końca stycznia roku następującego po roku podatkowym w " & _
                "przypadku informacji składanych urzędowi skarbowemu w formie pisemnej, zgodnie z art. 45ba " & _
                "ust. 2 ustawy. W przypadku gdy w trakcie roku podatkowego ustał obowiązek poboru zaliczki " & _
                "przez płatników, o których mowa w art. 39 ust.1 ustawy – w terminie 14 dni od złożenia pisemnego " & _
                "wniosku przez podatnika, w przypadku zaprzestania działalności przez płatników, " & _
                "o których mowa w art. 41 ust. 1 ustawy, przed końcem lutego roku " & _
                "następującego po roku podatkowym – do dnia zaprzestania tej " & _
                "działalności."
        End Select
        ' Called only after every label, text and line count is final, so each version's overrides
        ' are what gets drawn.
        Me.Dek_Description(G, Y, arrSkladajacy, arrIloscLinii)

        Y = Y + 2


        ' Each section gets its own first field number, and filing place and payer always start at
        ' 5 and 7. Part E's first field is always one above part D's first argument: 34 gives 35,
        ' 24 gives 25 and 28 gives 29.
        Select Case Me.DeklaracjaWersja
            Case 18
                Me.Dek_MiejsceCelSkladania(G, Y, 5, "informacji", ". Urząd skarbowy do którego adresowana jest informacja", "informacji", "3)")
                Y = Y + 2
                Me.Dek_Daneplatnika(G, Y, 7, enDeklaracja.PIT11, "")
                Y = Y + 2
                Me.Dek_Danepodatnika5(G, Y, 19, enDeklaracja.PIT11)
                Y = Y + 2
                Me.Dek_InformacjaKoszty(G, Y, "D", 34, 36, enDeklaracja.PIT11)
            Case 19
                Me.Dek_MiejsceCelSkladania(G, Y, 5, "informacji", ". Urząd skarbowy do którego adresowana jest informacja", "informacji", "3)")
                Y = Y + 2
                Me.Dek_Daneplatnika2(G, Y, 7, enDeklaracja.PIT11)
                Y = Y + 2
                Me.Dek_Danepodatnika2(G, Y, 20, enDeklaracja.PIT11)
                Y = Y + 2
                Me.Dek_InformacjaKoszty(G, Y, "D", 34, 36, enDeklaracja.PIT11)
            Case 20, 21
                Me.Dek_MiejsceCelSkladania(G, Y, 5, "informacji", ". Urząd skarbowy do którego adresowana jest informacja", "informacji", "3)")
                Y = Y + 2
                Me.Dek_Daneplatnika4(G, Y, 7, enDeklaracja.PIT11)
                Y = Y + 2
                Me.Dek_Danepodatnika6(G, Y, 10, enDeklaracja.PIT11)
                Y = Y + 2
                Me.Dek_InformacjaKoszty(G, Y, "D", 24, 26, enDeklaracja.PIT11)
                Y = Y + 2
                ' Versions 20 and 21 put part E rows 1 and 2 (fields 25 to 34) on page 1. DekPage2
                ' then continues with Dek_E3_2 from 35.
                Me.Dek_E3_1(G, Y, "E", 25, 4)
            Case 22
                Me.Dek_MiejsceCelSkladania(G, Y, 5, "informacji", ". Urząd skarbowy do którego adresowana jest informacja", "informacji", "3)")
                Y = Y + 2
                Me.Dek_Daneplatnika4(G, Y, 7, enDeklaracja.PIT11)
                Y = Y + 2
                ' Version 22 uses the taxpayer section with an extra argument of 5. Its part E
                ' starts on page 2 instead.
                Me.Dek_Danepodatnika7(G, Y, 10, 5, enDeklaracja.PIT11)
                Y = Y + 2
                Me.Dek_InformacjaKoszty(G, Y, "D", 28, 30, enDeklaracja.PIT11)
        End Select

        ' Prints the form identifier with the version, after all other content on the page.
        Me.Dek_Numer(G, "11", Me.DeklaracjaWersja)
    End Sub

    ''' <summary>
    ''' Draws the rest of the form for each version. Part E (or its second half) comes first, then
    ''' F, G and H, each starting three numbers after the previous one: 79/82/85, 70/73/76 or
    ''' 74/77/80. The notes follow for versions 18 to 21.
    ''' </summary>
    Protected Overrides Sub DekPage2(ByVal G As System.Drawing.Graphics)
        Dim Y As Integer
        Y = 0
        Select Case Me.DeklaracjaWersja
            Case 18, 19
                Me.Dek_E2(G, Y, "E", 35, 4)
                Y = Y + 2
                Me.Dek_F(G, Y, "F", 79)
                Y = Y + 2
                Me.Dek_OswiadczeniePlatnika(G, Y, "G", 82, enDeklaracja.PIT11)
                Y = Y + 2
                Me.Dek_AdnotacjeUS2(G, Y, 2.5 * Me.DekRamkaHeight, "H", 85)
            Case 20, 21
                Me.Dek_E3_2(G, Y, "E", 35, 4)
                Y = Y + 2
                Me.Dek_F(G, Y, "F", 70)
                Y = Y + 2
                Me.Dek_OswiadczeniePlatnika(G, Y, "G", 73, enDeklaracja.PIT11)
                Y = Y + 2
                Me.Dek_AdnotacjeUS2(G, Y, 2.5 * Me.DekRamkaHeight, "H", 76)
            Case 22
                ' Version 22 draws both halves of part E here. Dek_E3_1 leaves Y at its bottom
                ' edge, so Dek_E3_2 continues directly below it without the 2-unit gap used
                ' between the other sections.
                Y = Y + 2
                Me.Dek_E3_1(G, Y, "E", 29, 7)
                Me.Dek_E3_2(G, Y, "E", 39, 7)
                Y = Y + 2
                Me.Dek_F(G, Y, "F", 74)
                Y = Y + 2
                Me.Dek_OswiadczeniePlatnika(G, Y, "G", 77, enDeklaracja.PIT11)
                Y = Y + 2
                ' The annotation area is 2.5 row heights tall. The fractional product becomes a
                ' Double before it is passed on.
                Me.Dek_AdnotacjeUS2(G, Y, 2.5 * Me.DekRamkaHeight, "H", 80)
        End Select
        Y = Y + 2
        ' All footnote lines use the small Tekst6 font. Only the headings switch to DekFont where
        ' used.
        Dim myFont As Font = Me.Fonts(Print.enStandardFont.Tekst6)
        Select Case Me.DeklaracjaWersja
            Case 18
                ' Versions 18 and 19 start their notes with a centred heading. Versions 20 and 21
                ' have none but end with a centred POUCZENIE. Version 22 has no notes on this
                ' page, because they are on DekPage3.
                Me.DrawString(G, "Objaśnienia", Me.DekFont, CInt(Me.PageWidth / 2), Y, HorizontalAlignment.Center)

                ' As with the title, these calls all pass the same Y, so the line-by-line spacing
                ' depends on DrawString. Lines starting with spaces continue the previous numbered
                ' note.
                Me.DrawString(G, "1) Art.35 ustawy został uchylony z dniem 26 października 2007r. ustawą z dnia 24 sierpnia 2007 r. o zmianie ustawy o promocji zatrudnienia i instytucjach rynku pracy oraz", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   o zmianie niektórych ustaw (Dz.U.Nr 176, poz.1243). Uchylony przepis na mocy art.7 ust.7 powołanej ustawy ma zastosowanie do płatników do czasu", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   obowiązywania umowy aktywizacyjnej zawartej przed dniem 26 października 2007 r.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "2) Ilekroć jest mowa o urzędzie skarbowym - oznacza to urząd skarbowy, którym kieruje właściwy dla podatnika naczelnik urzędu skarbowego.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "3) Zgodnie z art.8 ustawy z dnia 29 sierpnia 1997r - Ordynacja podatkowa (Dz.U. z 2005 r nr 8, poz.60, z poźń. zm.) płatnik może skorygować", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   złożoną deklarację poprzez złożenie deklaracji korygującej wraz z dołożonym pisemnym uzasadnieneim przyczyn korekty.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "4) W kwocie przychodów, w części E, nie uwzględnia się przychodów wolnych od podatku na podstawie przepisów ustawy oraz przychodów, od których na podstawie przepisów", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   Ordynacji podatkowej zaniechano poboru podatku, jednakże w kolumnie e należy wykazać dochody zwolnione od podatku na podstawie umów o unikaniu podwójnego ", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   opodatkowania lub innych umów międzynarodowych", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "5) W kwocie kosztów uzyskania przychodów wykazuje się koszty faktycznie uwzględnione przez płatnika przy poborze zaliczek na podatek", myFont, 0, Y, HorizontalAlignment.Left)
                ' Positions 75 to 78 are the four contribution boxes Dek_E2 numbers from
                ' StartNumer 35.
                Me.DrawString(G, "6) W poz. 75-78 nie wykazuje się składek, których podstawę wymiaru stanowi dochód (przychód) wolny od podatku na podstawie przepisów ustawy lub umów o unikaniu podwójnego", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   opodatkowania oraz składek, których podstawę wymiaru stanowi dochód, od którego na podstawie Ordynacji podatkowej zaniechano poboru podatku.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "Ilekroć w informacji jest mowa o Ordynacji podatkowej - oznacza to ustawę z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz.U. z 2005 nr 8,", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, " poz.60 z późn.zm.).", myFont, 0, Y, HorizontalAlignment.Left)


            Case 19
                Me.DrawString(G, "Objaśnienia", Me.DekFont, CInt(Me.PageWidth / 2), Y, HorizontalAlignment.Center)

                Me.DrawString(G, "1) Art.35 ustawy został uchylony z dniem 26 października 2007r. ustawą z dnia 24 sierpnia 2007 r. o zmianie ustawy o promocji zatrudnienia i instytucjach rynku pracy oraz", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   o zmianie niektórych ustaw (Dz.U.Nr 176, poz.1243). Uchylony przepis na mocy art.7 ust.7 powołanej ustawy ma zastosowanie do płatników do czasu", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   obowiązywania umowy aktywizacyjnej zawartej przed dniem 26 października 2007 r.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "2) Ilekroć jest mowa o urzędzie skarbowym - oznacza to urząd skarbowy, którym kieruje właściwy dla podatnika naczelnik urzędu skarbowego.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "3) Zgodnie z art.8 ustawy z dnia 29 sierpnia 1997r - Ordynacja podatkowa (Dz.U. z 2005 r nr 8, poz.60, z poźń. zm.) płatnik może skorygować", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   złożoną deklarację poprzez złożenie deklaracji korygującej wraz z dołożonym pisemnym uzasadnieneim przyczyn korekty.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "4) W kwocie przychodów, w części E, nie uwzględnia się przychodów wolnych od podatku na podstawie przepisów ustawy oraz przychodów, od których na podstawie przepisów", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    Ordynacji podatkowej zaniechano poboru podatku, jednakże w kolumnie e należy wykazać dochody zwolnione od podatku na podstawie umów o unikaniu podwójnego", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    opodatkowania lub innych umów międzynarodowych", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "5) W kwocie kosztów uzyskania przychodów wykazuje się koszty faktycznie uwzględnione przez płatnika przy poborze zaliczek na podatek", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "6) W poz. 75-78 nie wykazuje się składek, których podstawę wymiaru stanowi dochód (przychód) wolny od podatku na podstawie ustawy oraz składek których podstawę wymiaru", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    stanowi dochód, od którego na podstawie Ordynacji podatkowej zaniechano poboru podatku, a w przypadku składek zagranicznych których podstawę wymiaru stanowi dochód", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    (przychód) zwolniony od podatku na podstawie umów o unikaniu podwójnego opodatkowania", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "Ilekroć w informacji jest mowa o Ordynacji podatkowej - oznacza to ustawę z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz.U. z 2005 nr 8,", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, " poz.60 z późn.zm.).", myFont, 0, Y, HorizontalAlignment.Left)


            Case 20
                Me.DrawString(G, "1) Art.35a ustawy został uchylony z dniem 26 października 2007r. ustawą z dnia 24 sierpnia 2007 r. o zmianie ustawy o promocji zatrudnienia i instytucjach rynku pracy oraz", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   o zmianie niektórych ustaw (Dz.U.Nr 176, poz.1243). Uchylony przepis na mocy art.7 ust.7 powołanej ustawy ma zastosowanie do płatników do czasu", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   obowiązywania umowy aktywizacyjnej zawartej przed dniem 26 października 2007 r.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "2) Ilekroć w informacji jest mowa o urzędzie skarbowym - oznacza to urząd skarbowy, którym kieruje właściwy dla podatnika naczelnik urzędu skarbowego.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "3) Zgodnie z art.81 Ordynacji podatkowej płatnik może skorygować złożoną informacje poprzez złożenie deklaracji korygującej wraz z dołączonym ", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   pisemnym uzasadnieneim przyczyn korekty.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "4) W kwocie przychodów, w części E, nie uwzględnia się przychodów wolnych od podatku na podstawie przepisów ustawy oraz przychodów, od których na podstawie przepisów", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    Ordynacji podatkowej zaniechano poboru podatku, jednakże w kolumnie e należy wykazać dochody zwolnione od podatku na podstawie umów o unikaniu podwójnego", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    opodatkowania lub innych umów międzynarodowych", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "5) W kwocie kosztów uzyskania przychodów wykazuje się koszty faktycznie uwzględnione przez płatnika przy poborze zaliczek na podatek", myFont, 0, Y, HorizontalAlignment.Left)
                ' Positions 66 to 69 are the four contribution boxes Dek_E3_2 numbers from
                ' StartNumer 35.
                Me.DrawString(G, "6) W poz. 66-69 nie wykazuje się składek, których podstawę wymiaru stanowi dochód (przychód) wolny od podatku na podstawie ustawy oraz składek których podstawę wymiaru", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    stanowi dochód, od którego na podstawie Ordynacji podatkowej zaniechano poboru podatku, a w przypadku składek zagranicznych których podstawę wymiaru stanowi dochód", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    (przychód) zwolniony od podatku na podstawie umów o unikaniu podwójnego opodatkowania", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "Ilekroć w informacji jest mowa o Ordynacji podatkowej - oznacza to ustawę z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz.U. z 2012 r.", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, " poz.749 z późn.zm.).", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "POUCZENIE", myFont, CInt(Me.PageWidth / 2), Y, HorizontalAlignment.Center)
                Me.DrawString(G, "Za uchybienie obowiązkom płatnika grozi odpowiedzialność przewidziana " & _
                "w Kodeksie karnym skarbowym", myFont, 0, Y, HorizontalAlignment.Left)
            Case 21
                Me.DrawString(G, "1) Art.35a ustawy został uchylony z dniem 26 października 2007r. ustawą z dnia 24 sierpnia 2007 r. o zmianie ustawy o promocji zatrudnienia i instytucjach rynku pracy oraz", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   o zmianie niektórych ustaw (Dz.U.Nr 176, poz.1243). Uchylony przepis na mocy art.7 ust.7 powołanej ustawy ma zastosowanie do płatników do czasu", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   obowiązywania umowy aktywizacyjnej zawartej przed dniem 26 października 2007 r.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "2) Ilekroć w informacji jest mowa o urzędzie skarbowym - oznacza to właściwy dla podatnika urząd skarbowy, o którym mowa w przepisach ustawy.", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "3) Zgodnie z art. 81 ustawy z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz. U. z 2012 r. poz. 749, z późn. zm.), zwanej dalej „Ordynacją ", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   podatkową, płatnik może skorygować złożoną informację przez złożenie informacji korygującej wraz z dołączonym pisemnym uzasadnieniem przyczyn korekty.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "4) W kwocie przychodów, w części E, nie uwzględnia się przychodów wolnych od podatku na podstawie przepisów ustawy oraz przychodów, od których na podstawie przepisów", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    Ordynacji podatkowej zaniechano poboru podatku, jednakże w kolumnie e należy wykazać dochody zwolnione od podatku na podstawie umów o unikaniu podwójnego", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    opodatkowania lub innych umów międzynarodowych", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "5) W kwocie kosztów uzyskania przychodów wykazuje się koszty faktycznie uwzględnione przez płatnika przy poborze zaliczek na podatek", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "6) W poz. 66-69 nie wykazuje się składek, których podstawę wymiaru stanowi dochód (przychód) wolny od podatku na podstawie ustawy oraz składek których podstawę wymiaru", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    stanowi dochód, od którego na podstawie Ordynacji podatkowej zaniechano poboru podatku, a w przypadku składek zagranicznych których podstawę wymiaru stanowi dochód", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    (przychód) zwolniony od podatku na podstawie umów o unikaniu podwójnego opodatkowania", myFont, 0, Y, HorizontalAlignment.Left)


                Me.DrawString(G, "POUCZENIE", myFont, CInt(Me.PageWidth / 2), Y, HorizontalAlignment.Center)
                Me.DrawString(G, "Za uchybienie obowiązkom płatnika grozi odpowiedzialność przewidziana " & _
                "w Kodeksie karnym skarbowym", myFont, 0, Y, HorizontalAlignment.Left)

        End Select
        ' The same form number line as on page 1, drawn last on this page.
        Me.Dek_Numer(G, "11", Me.DeklaracjaWersja)
    End Sub

    ''' <summary>
    ''' Draws content only for version 22, which is the only version Init gives three pages. The
    ''' notes are numbered 1 to 9, and 7 to 9 match the markers that part E on page 2 prints with
    ''' OdnosnikStart 7: 7) on Przychód, 8) on costs and 9) after the title.
    ''' </summary>
    Protected Overrides Sub DekPage3(ByVal G As System.Drawing.Graphics)
        Dim Y As Integer
        Dim myFont As Font = Me.Fonts(Print.enStandardFont.Tekst6)
        Y = 0
        Y = Y + 2
        Select Case Me.DeklaracjaWersja
            Case 22
                Me.DrawString(G, "1) Art.35a ustawy został uchylony z dniem 26 października 2007r. ustawą z dnia 24 sierpnia 2007 r. o zmianie ustawy o promocji zatrudnienia i instytucjach rynku pracy oraz", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   o zmianie niektórych ustaw (Dz.U.Nr 176, poz.1243). Uchylony przepis na mocy art.7 ust.7 powołanej ustawy ma zastosowanie do płatników do czasu", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   obowiązywania umowy aktywizacyjnej zawartej przed dniem 26 października 2007 r.", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "2) Ilekroć w informacji jest mowa o urzędzie skarbowym - oznacza to właściwy dla podatnika urząd skarbowy, o którym mowa w przepisach ustawy.", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "3) Zgodnie z art. 81 ustawy z dnia 29 sierpnia 1997 r. - Ordynacja podatkowa (Dz. U. z 2012 r. poz. 749, z późn. zm.), zwanej dalej „Ordynacją ", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   podatkową, płatnik może skorygować złożoną informację przez złożenie informacji korygującej wraz z dołączonym pisemnym uzasadnieniem przyczyn korekty.", myFont, 0, Y, HorizontalAlignment.Left)
                ' Notes 4 to 6 refer to the taxpayer section, which version 22 draws on page 1
                ' from field 10 with an extra argument of 5.
                Me.DrawString(G, "4) W przypadku zaznaczenia kwadratu nr 2, w poz. 18-27 należy podać kraj inny niż Polska oraz adres zamieszkania za granicą; dodatkowo kod", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "   kraju wydania dokumentu powinien być zgodny z krajem adresu zamieszkania.", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "5) W poz. 12 należy podać numer służący identyfikacji dla celów podatkowych lub ubezpieczeń społecznych uzyskany w państwie, w którym podatnik ma miejsce zamieszkania.", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    W przypadku braku takiego numeru w poz. 12 należy podać numer dokumentu stwierdzającego tożsamość podatnika, uzyskanego w tym państwie.", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "6) Poz. 13 i 14 wypełnia płatnik, który w poz. 12 podał zagraniczny numer identyfikacyjny podatnika.", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "7) W kwocie przychodów, w części E, nie uwzględnia się przychodów wolnych od podatku na podstawie przepisów ustawy oraz przychodów, od których na podstawie przepisów", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    Ordynacji podatkowej zaniechano poboru podatku, jednakże w kolumnie e należy wykazać dochody zwolnione od podatku na podstawie umów o unikaniu podwójnego", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    opodatkowania lub innych umów międzynarodowych", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "8) W kwocie kosztów uzyskania przychodów wykazuje się koszty faktycznie uwzględnione przez płatnika przy poborze zaliczek na podatek", myFont, 0, Y, HorizontalAlignment.Left)
                ' Positions 70 to 73 are the four contribution boxes Dek_E3_2 numbers from
                ' StartNumer 39.
                Me.DrawString(G, "9) W poz. 70-73 nie wykazuje się składek, których podstawę wymiaru stanowi dochód (przychód) wolny od podatku na podstawie ustawy oraz składek których podstawę wymiaru", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    stanowi dochód, od którego na podstawie Ordynacji podatkowej zaniechano poboru podatku, a w przypadku składek zagranicznych których podstawę wymiaru stanowi dochód", myFont, 0, Y, HorizontalAlignment.Left)
                Me.DrawString(G, "    (przychód) zwolniony od podatku na podstawie umów o unikaniu podwójnego opodatkowania", myFont, 0, Y, HorizontalAlignment.Left)

                Me.DrawString(G, "POUCZENIE", myFont, CInt(Me.PageWidth / 2), Y, HorizontalAlignment.Center)
                Me.DrawString(G, "Za uchybienie obowiązkom płatnika grozi odpowiedzialność przewidziana " & _
                "w Kodeksie karnym skarbowym", myFont, 0, Y, HorizontalAlignment.Left)

        End Select
        ' Also drawn for versions other than 22, so the page shows only the form number if it is
        ' reached for them.
        Me.Dek_Numer(G, "11", Me.DeklaracjaWersja)
    End Sub
End Class
