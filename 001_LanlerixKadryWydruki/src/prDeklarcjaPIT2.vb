' Prints the PIT-2 employee statement as a single page, on top of the shared declaration layout in
' prDeklaracje. DekPage1 draws the page from top to bottom. It passes one running Y coordinate by
' reference into each section helper, and each helper leaves Y just below what it drew.
' DeklaracjaWersja picks four things: the legal-basis text, which of three section A layouts is
' drawn, the first field number of the payer section, and whether the caution paragraph appears.
' Field numbers run on across sections, so the number handed to the payer section must follow the
' last one that section A used.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Lanlerix.Kadry.Dane
Imports Lanlerix.Kadry.Logic
Imports System.Data.OleDb


''' <summary>
''' Overrides PageInit and DekPage1 of the base declaration printer. The three private
''' Dek_Danepodatnika variants are called only from DekPage1, and each one is chosen by the form
''' version.
''' </summary>
Public Class prDeklarcjaPIT2
    Inherits prDeklaracje

    ''' <summary>
    ''' Horizontal column edges, filled in by PageInit. cols(0) is the frame's inner left edge and
    ''' cols(5) is the right page edge.
    ''' </summary>
    Dim cols(5) As Integer
    ''' <summary>
    ''' MaxPage is 1 because the form has a single page. That matches overriding only DekPage1 here.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Me.MaxPage = 1
    End Sub


    ''' <summary>
    ''' Calls the base setup first, so its page state is in place before the columns are derived.
    ''' Each edge adds a scaled width to the one before it. For example, cols(2) = DekRamkaLeft +
    ''' Scale(75) + Scale(28), while cols(5) is set straight to PageWidth whatever the running sum.
    ''' </summary>
    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        MyBase.PageInit(g)

        cols(0) = DekRamkaLeft
        cols(1) = cols(0) + Scale(75)
        cols(2) = cols(1) + Scale(28)
        cols(3) = cols(2) + Scale(23)
        cols(4) = cols(3) + Scale(28)
        cols(5) = PageWidth
    End Sub

    ''' <summary>
    ''' Draws section A with identification and home address as a five-row block: a heading row, a
    ''' name row, then three address rows. It uses field numbers StartNumer to StartNumer+12 and
    ''' advances the caller's Y by 5 * DekRamkaHeight.
    ''' </summary>
    Private Sub Dek_Danepodatnika1(ByVal G As System.Drawing.Graphics, ByRef Y As Integer, ByVal StartNumer As Integer)
        Dim y_2 As Integer
        ' Column positions are DekRamkaHeight plus a scaled offset rather than offsets from
        ' DekRamkaLeft. The same formulas appear in both other section A variants, so the name row
        ' lines up in every version.
        Dim kol1 As Integer = DekRamkaHeight + Scale(60)
        Dim kol2 As Integer = DekRamkaHeight + Scale(105)

        Dim kodpocztowy_2 As Integer
        Dim poczta_2 As Integer
        Dim nrdomu_2 As Integer
        Dim nrlokalu_2 As Integer

        Dim kodpocztowy As Integer
        Dim poczta As Integer

        ' Unless printing without fills, the whole block is shaded first. Then rows 2 to 5 right
        ' of DekRamkaLeft are repainted white, which leaves the heading row and the left strip
        ' shaded. Swapping the two calls would hide the white area under the shade.
        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 5 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight * 4)
        End If

        ' Lines are drawn after the fills so the fills do not cover them. The vertical line at
        ' DekRamkaLeft runs from the second row down to the bottom of the frame.
        G.DrawRectangle(DekPen, 0, Y, PageWidth, 5 * DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 1, PageWidth, Y + DekRamkaHeight * 1)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 1, DekRamkaLeft, Y + DekRamkaHeight * 5)
        G.DrawLine(DekPen, kol1, Y + DekRamkaHeight, kol1, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, kol2, Y + DekRamkaHeight, kol2, Y + DekRamkaHeight * 2)


        ' The section heading sits in the top row at x = 2, inside the shaded strip and not in a
        ' numbered cell.
        DekDrawString(G, "A. DANE IDENTYFIKACYJNE I ADRES ZAMIESZKANIA PODATNIKA", DekFontNaglowekB,
                      2, Y, HorizontalAlignment.Left)

        DekDrawString(G, StartNumer & ". Nazwisko", DekRamkaLeft, Y + DekRamkaHeight, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 1) & ". Pierwsze imię", kol1, Y + DekRamkaHeight, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 2) & ". Data urodzenia", kol2, Y + DekRamkaHeight, HorizontalAlignment.Left)

        ' Each value is drawn with the same field number as its caption and at the same cell
        ' origin, so caption and value share the top-left corner of the cell.
        DekDrawValue(G, StartNumer, DekRamkaLeft, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 1, kol1, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, kol2, Y + DekRamkaHeight, ContentAlignment.TopLeft)

        ' After this step Y points at the PESEL row. Every offset below is relative to the new Y,
        ' not to the block's top.
        Y += 2 * DekRamkaHeight

        ' Positions of the dividers in the two lower address rows. Ulica starts at kodpocztowy_2,
        ' Nr domu at kodpocztowy and Nr lokalu at poczta, and in the last row Kod pocztowy starts
        ' at poczta_2 and Poczta at nrdomu_2.
        y_2 = DekRamkaHeight + Scale(40)
        kodpocztowy_2 = DekRamkaHeight + Scale(50)
        poczta_2 = DekRamkaHeight + Scale(75)

        nrdomu_2 = DekRamkaHeight + Scale(100)
        nrlokalu_2 = DekRamkaHeight + Scale(100)

        kodpocztowy = DekRamkaHeight + Scale(130)
        poczta = DekRamkaHeight + Scale(150)

        ' The line at Y + 3 * DekRamkaHeight falls on the frame's bottom edge, since the frame
        ' spans 5 rows and Y has already moved down 2.
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight, PageWidth, Y + DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, PageWidth, Y + DekRamkaHeight * 3)

        G.DrawLine(DekPen, kol1, Y, kol1, Y + DekRamkaHeight)
        G.DrawLine(DekPen, kol2, Y, kol2, Y + DekRamkaHeight)


        ' Splits the Gmina row into four cells. The last row gets its own two dividers below, so
        ' the two rows' cells do not line up.
        G.DrawLine(DekPen, kodpocztowy_2, Y + DekRamkaHeight, kodpocztowy_2, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, kodpocztowy, Y + DekRamkaHeight, kodpocztowy, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, poczta, Y + DekRamkaHeight, poczta, Y + DekRamkaHeight * 2)

        G.DrawLine(DekPen, poczta_2, Y + DekRamkaHeight * 2, poczta_2, Y + DekRamkaHeight * 3)
        G.DrawLine(DekPen, nrdomu_2, Y + DekRamkaHeight * 2, nrdomu_2, Y + DekRamkaHeight * 3)

        ' Worked numbering: with StartNumer = 2, PESEL is field 5, Gmina is 8 and Poczta is 14,
        ' the last number this variant uses.
        DekDrawString(G, CInt(StartNumer + 3) & ". PESEL", DekRamkaLeft, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 4) & ". Województwo", kol1, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 5) & ". Powiat", kol2, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 6) & ". Gmina", DekRamkaLeft, Y + DekRamkaHeight, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 7) & ". Ulica", kodpocztowy_2, Y + DekRamkaHeight, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 8) & ". Nr domu", kodpocztowy, Y + DekRamkaHeight, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 9) & ". Nr lokalu", poczta, Y + DekRamkaHeight, HorizontalAlignment.Left)

        DekDrawString(G, CInt(StartNumer + 10) & ". Miejscowość", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 11) & ". Kod pocztowy", poczta_2, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 12) & ". Poczta", nrdomu_2, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)

        DekDrawValue(G, CInt(StartNumer + 3), DekRamkaLeft, Y + 0, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 4), kol1, Y + 0, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 5), kol2, Y + 0, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 6), DekRamkaLeft, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 7), kodpocztowy_2, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 8), kodpocztowy, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 9), poczta, Y + DekRamkaHeight, ContentAlignment.TopLeft)

        DekDrawValue(G, CInt(StartNumer + 10), DekRamkaLeft, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 11), poczta_2, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 12), nrdomu_2, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)

        ' The two steps of 2 and 3 rows add up to the 5-row frame height, so the caller's Y ends
        ' exactly at the frame's bottom edge.
        Y += DekRamkaHeight * 3
    End Sub
    ''' <summary>
    ''' Same frame and fills as Dek_Danepodatnika1, but without a PESEL cell. The first address row
    ''' holds only Województwo and Powiat, so the fields run from StartNumer to StartNumer+11.
    ''' </summary>
    Private Sub Dek_Danepodatnika1_1(ByVal G As System.Drawing.Graphics, ByRef Y As Integer, ByVal StartNumer As Integer)
        Dim y_2 As Integer
        Dim kol1 As Integer = DekRamkaHeight + Scale(60)
        Dim kol2 As Integer = DekRamkaHeight + Scale(105)

        Dim kodpocztowy_2 As Integer
        Dim poczta_2 As Integer
        Dim nrdomu_2 As Integer
        Dim nrlokalu_2 As Integer

        Dim kodpocztowy As Integer
        Dim poczta As Integer

        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 5 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight * 4)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, 5 * DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 1, PageWidth, Y + DekRamkaHeight * 1)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 1, DekRamkaLeft, Y + DekRamkaHeight * 5)
        G.DrawLine(DekPen, kol1, Y + DekRamkaHeight, kol1, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, kol2, Y + DekRamkaHeight, kol2, Y + DekRamkaHeight * 2)


        DekDrawString(G, "A. DANE IDENTYFIKACYJNE I ADRES ZAMIESZKANIA PODATNIKA", DekFontNaglowekB,
                      2, Y, HorizontalAlignment.Left)

        DekDrawString(G, StartNumer & ". Nazwisko", DekRamkaLeft, Y + DekRamkaHeight, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 1) & ". Pierwsze imię", kol1, Y + DekRamkaHeight, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 2) & ". Data urodzenia", kol2, Y + DekRamkaHeight, HorizontalAlignment.Left)

        DekDrawValue(G, StartNumer, DekRamkaLeft, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 1, kol1, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, kol2, Y + DekRamkaHeight, ContentAlignment.TopLeft)

        Y += 2 * DekRamkaHeight

        y_2 = DekRamkaHeight + Scale(40)
        kodpocztowy_2 = DekRamkaHeight + Scale(50)
        poczta_2 = DekRamkaHeight + Scale(75)

        nrdomu_2 = DekRamkaHeight + Scale(100)
        nrlokalu_2 = DekRamkaHeight + Scale(100)

        kodpocztowy = DekRamkaHeight + Scale(130)
        poczta = DekRamkaHeight + Scale(150)

        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight, PageWidth, Y + DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, PageWidth, Y + DekRamkaHeight * 3)
        ' This single divider at nrdomu_2 splits the row into its two cells. The name row above
        ' still uses kol1 and kol2.
        G.DrawLine(DekPen, nrdomu_2, Y, nrdomu_2, Y + DekRamkaHeight)

        G.DrawLine(DekPen, kodpocztowy_2, Y + DekRamkaHeight, kodpocztowy_2, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, kodpocztowy, Y + DekRamkaHeight, kodpocztowy, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, poczta, Y + DekRamkaHeight, poczta, Y + DekRamkaHeight * 2)

        G.DrawLine(DekPen, poczta_2, Y + DekRamkaHeight * 2, poczta_2, Y + DekRamkaHeight * 3)
        G.DrawLine(DekPen, nrdomu_2, Y + DekRamkaHeight * 2, nrdomu_2, Y + DekRamkaHeight * 3)

        ' Every later number is one lower than in the PESEL variant. With StartNumer = 2, the last
        ' field, Poczta, is 13.
        DekDrawString(G, CInt(StartNumer + 3) & ". Województwo", DekRamkaLeft, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 4) & ". Powiat", nrdomu_2, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 5) & ". Gmina", DekRamkaLeft, Y + DekRamkaHeight, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 6) & ". Ulica", kodpocztowy_2, Y + DekRamkaHeight, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 7) & ". Nr domu", kodpocztowy, Y + DekRamkaHeight, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 8) & ". Nr lokalu", poczta, Y + DekRamkaHeight, HorizontalAlignment.Left)

        DekDrawString(G, CInt(StartNumer + 9) & ". Miejscowość", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 10) & ". Kod pocztowy", poczta_2, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 11) & ". Poczta", nrdomu_2, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)

        DekDrawValue(G, CInt(StartNumer + 3), DekRamkaLeft, Y + 0, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 4), nrdomu_2, Y + 0, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 5), DekRamkaLeft, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 6), kodpocztowy_2, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 7), kodpocztowy, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 8), poczta, Y + DekRamkaHeight, ContentAlignment.TopLeft)

        DekDrawValue(G, CInt(StartNumer + 9), DekRamkaLeft, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 10), poczta_2, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, CInt(StartNumer + 11), nrdomu_2, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)

        Y += DekRamkaHeight * 3
    End Sub

    ''' <summary>
    ''' Two-row variant with the heading and the name row only, and no address. It uses fields
    ''' StartNumer to StartNumer+2 and advances Y by 2 * DekRamkaHeight.
    ''' </summary>
    Private Sub Dek_Danepodatnika1_2(ByVal G As System.Drawing.Graphics, ByRef Y As Integer, ByVal StartNumer As Integer)
        Dim kol1 As Integer = DekRamkaHeight + Scale(60)
        Dim kol2 As Integer = DekRamkaHeight + Scale(105)

        If Not WydrukBezWypelnien Then
            ' Shades both rows, then whitens the second row right of DekRamkaLeft, in the same
            ' order as the five-row variants.
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 2 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight * 1)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, 2 * DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 1, PageWidth, Y + DekRamkaHeight * 1)
        ' This line falls on the frame's bottom edge, because the rectangle is 2 rows tall.
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 1, DekRamkaLeft, Y + DekRamkaHeight * 2)


        G.DrawLine(DekPen, kol1, Y + DekRamkaHeight, kol1, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, kol2, Y + DekRamkaHeight, kol2, Y + DekRamkaHeight * 2)


        DekDrawString(G, "A. DANE IDENTYFIKACYJNE PODATNIKA", DekFontNaglowekB,
                      2, Y, HorizontalAlignment.Left)

        DekDrawString(G, StartNumer & ". Nazwisko", DekRamkaLeft, Y + DekRamkaHeight, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 1) & ". Pierwsze imię", kol1, Y + DekRamkaHeight, HorizontalAlignment.Left)
        DekDrawString(G, CInt(StartNumer + 2) & ". Data urodzenia", kol2, Y + DekRamkaHeight, HorizontalAlignment.Left)

        DekDrawValue(G, StartNumer, DekRamkaLeft, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 1, kol1, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, kol2, Y + DekRamkaHeight, ContentAlignment.TopLeft)

        Y += 2 * DekRamkaHeight

    End Sub
    ''' <summary>
    ''' Draws the whole page in order: header and title, legal basis, section A, the employee's
    ''' statement, the payer section, the optional caution, the explanations and the form number. Y
    ''' only grows as it goes.
    ''' </summary>
    Protected Overrides Sub DekPage1(ByVal G As System.Drawing.Graphics)
        ' Drawing starts at the page top. Each helper below receives Y and leaves it below its own
        ' output.
        Dim Y As Integer = 0
        Dim bt As Integer()
        Dim opis As String()
        Dim ololold As Font
        Dim v As String

        Dek_Header(G, Y, "PIT-2")

        ' Consecutive DrawString calls pass the same Y with no explicit step in between. The
        ' layout relies on DrawString moving Y down after each line; otherwise these lines would
        ' overlap.
        DrawString(G, "OŚWIADCZENIE", DekFontNaglowekB, PageWidth / 2, Y, HorizontalAlignment.Center)
        DrawString(G, "PRACOWNIKA", DekFontNaglowekB, PageWidth / 2, Y, HorizontalAlignment.Center)
        DrawString(G, "dla celów obliczania miesięcznych zaliczek na podatek dochodowy " &
                   "od osób fizycznych",
                   DekFontNaglowek, PageWidth / 2, Y, HorizontalAlignment.Center)

        Y += 10

        ' Only versions 2, 3 and 4 set opis. For any other version it is still Nothing when passed
        ' to Dek_Description, and section A below is skipped as well.
        Select Case Me.DeklaracjaWersja
            Case 2, 3
                ReDim opis(1)
                opis(0) = "Podstawa prawna"
                opis(1) = "Art. 32 ust.3 ustawy z dnia 26 lipca 1991 r. o podatku dochodowym od osób fizycznych. (Dz.U. z 2010r. Nr 51 poz.307 z późn. zm) zwanej dalej 'ustawą'"
            Case 4
                ReDim opis(1)
                opis(0) = "Podstawa prawna"
                opis(1) = "Art. 32 ust.3 ustawy z dnia 26 lipca 1991 r. o podatku dochodowym od osób fizycznych. (Dz. U. z 2012 r. poz. 361, z późn. zm.) zwanej dalej 'ustawą'"
        End Select
        ' A one-element array of 2 goes with the two-entry description, for Dek_Description to
        ' interpret.
        ReDim bt(0)
        bt(0) = 2
        Dek_Description(G, Y, opis, bt)
        Y += 2

        ' All three variants start at field 2. The next free number is 15 for version 2, 14 for
        ' version 3 and 5 for version 4.
        Select Case Me.DeklaracjaWersja
            Case 2
                Dek_Danepodatnika1(G, Y, 2)
            Case 3
                Dek_Danepodatnika1_1(G, Y, 2)
            Case 4
                Dek_Danepodatnika1_2(G, Y, 2)
        End Select

        ' Keeps a copy of the current DekFont so the statement body can be printed in Tekst10 and
        ' the previous font put back afterwards.
        ololold = Me.DekFont.Clone
        Me.DekFont = Fonts(Print.enStandardFont.Tekst10)

        Y += 10

        DrawString(G, "Niniejszym określam płatnika - ", Me.DekFont, 0, Y, HorizontalAlignment.Left)
        Y += 5
        ' The payer's text comes from parameter P16, with an empty string as the fallback
        ' argument, and is printed in bold on its own line.
        v = Parameters("P16", "")
        DrawString(G, v, Fonts(Print.enStandardFont.Tekst10B), 0, Y, HorizontalAlignment.Left)
        Y += 20
        DrawString(G, "jako własciwego do zmniejszania miesięcznej zaliczki na podatek dochodowy o kwotę stanowiącą 1/12 ", Me.DekFont, 0, Y, HorizontalAlignment.Left)
        DrawString(G, "kwoty zmniejszającej podatek, określonej w pierwszym przedziale obowiązującej skali podatkowej, gdyż:", Me.DekFont, 0, Y, HorizontalAlignment.Left)
        Y += 10
        DrawString(G, "1) nie otrzymuję emerytury lub renty za pośrednictwem płatnika", Me.DekFont, 0, Y, HorizontalAlignment.Left)
        DrawString(G, "2) nie osiągam dochodów z tytułu członkostwa w spółdzielni produkcyjnej lub innej", Me.DekFont, 0, Y, HorizontalAlignment.Left)
        DrawString(G, "   spóldzielni zajmującej się produkcją rolną,", Me.DekFont, 0, Y, HorizontalAlignment.Left)
        DrawString(G, "3) nie otrzymuję świadczeń pieniężnych od organu zatrudnienia lub od biura terenowego", Me.DekFont, 0, Y, HorizontalAlignment.Left)
        DrawString(G, "   Funduszu Gwarantowanych Świadczeń Pracowniczych", Me.DekFont, 0, Y, HorizontalAlignment.Left)
        DrawString(G, "4) nie osiągam dochodów, od których jestem zobowiązany(a) opłacać w ciągu roku podatkowego zaliczki", Me.DekFont, 0, Y, HorizontalAlignment.Left)
        DrawString(G, "   na podstawie art.44 ust.3 ustawy, tj dochodów", Me.DekFont, 0, Y, HorizontalAlignment.Left)
        DrawString(G, "   a) z działalności gospodarczej,o której mowa w art. 14 ustawy,", Me.DekFont, 0, Y, HorizontalAlignment.Left)
        DrawString(G, "   b) z najmu lub dzierżawy.", Me.DekFont, 0, Y, HorizontalAlignment.Left)
        ' Restores the saved font before the payer section. Dek_OswiadczeniePlatnika and the later
        ' sections therefore draw with the font that was in use before the statement body.
        Me.DekFont = ololold
        Y += 20
        ' The start number for section B continues from the last field of section A. Version 2
        ' ends at 14, so it starts at 15; version 3 ends at 13, so it starts at 14; version 4 ends
        ' at 4, so it starts at 5. If a section A variant gains or loses a field, this number must
        ' change with it.
        Select Case DeklaracjaWersja
            Case 2
                Dek_OswiadczeniePlatnika(G, Y, "B", 15, enDeklaracja.PIT2)
            Case 3
                Dek_OswiadczeniePlatnika(G, Y, "B", 14, enDeklaracja.PIT2)
            Case 4
                Dek_OswiadczeniePlatnika(G, Y, "B", 5, enDeklaracja.PIT2)
        End Select

        ' The caution paragraph is printed for version 4 only. Earlier versions go straight from
        ' the payer section to the explanations.
        Select Case Me.DeklaracjaWersja
            Case 4

                Y += 20
                DrawString(G, "POUCZENIE:", Fonts(Print.enStandardFont.Tekst8), 0, Y, HorizontalAlignment.Left)
                DrawString(G, "Za podanie nieprawdy lub zatajenie prawdy i przez to narażenie podatku na " &
                           "uszczuplenie grozi odpowiedzialność przewidziana", Fonts(Print.enStandardFont.Tekst8), 10, Y, HorizontalAlignment.Left)
                DrawString(G, "w kodeksie karnym skarbowym", Fonts(Print.enStandardFont.Tekst8), 10, Y, HorizontalAlignment.Left)

        End Select


        Y += 20
        DrawString(G, "Objaśnienia:", Fonts(Print.enStandardFont.Tekst8), 0, Y, HorizontalAlignment.Left)
        DrawString(G, "Oświadczenie należy złożyć płatnikowi przed pierwszą wypłatą wynagrodzenia w roku podatkowym",
                   Fonts(Print.enStandardFont.Tekst8), 10, Y, HorizontalAlignment.Left)
        DrawString(G, "Oświadczenia nie składa się, jeżeli stan faktyczny wynikający z oświadczenia złożonego w latach poprzednich nie uległ zmianie",
                   Fonts(Print.enStandardFont.Tekst8), 10, Y, HorizontalAlignment.Left)
        DrawString(G, "Jeżeli podatnik powiadomi zakład pracy o zmianie stanu faktycznego wynikającego z oświadczenia, zakład pracy nie zmniejsza",
                   Fonts(Print.enStandardFont.Tekst8), 10, Y, HorizontalAlignment.Left)
        DrawString(G, "zaliczki w wyżej określony sposób.",
                   Fonts(Print.enStandardFont.Tekst8), 10, Y, HorizontalAlignment.Left)
        ' Dek_Numer is called last, with the form number text "2" and the current version, after
        ' all page content has been drawn.
        Dek_Numer(G, "2", DeklaracjaWersja)
    End Sub
End Class
