''' <summary>
''' Lays out printed PIT declaration pages as ruled, shaded boxes holding numbered field labels.
''' Each field's value is read from the base class Parameters store under the key "P" plus the field
''' number. PrintDetail hands the current page to one of four overridable page hooks, and a derived
''' form stacks the section helpers below inside them. Each helper draws at a running Y passed by
''' reference and advances it by the height it used. The version read in Init selects label wording
''' and layouts, and the shared DekFontValue field is switched to the large font and back around
''' prominent values.
''' </summary>
Public Class prDeklaracje
    Inherits Print

    ''' <summary>
    ''' Declaration version number, cached by Init from the "deklaracja.wersja" parameter. The
    ''' header, payer, cost and signature helpers compare it against specific numbers to pick
    ''' wording and layout, and in several of them a version that matches no case leaves the label
    ''' out.
    ''' </summary>
    Protected DeklaracjaWersja As Integer

    ''' <summary>
    ''' Indent of the inner white cells from the block's left edge; the numbered field labels and
    ''' their values start at this x in every section.
    ''' </summary>
    Protected DekRamkaLeft As Integer = Scale(7)
    ''' <summary>
    ''' Height of one form row. Section heights are multiples of it, and each helper advances Y by
    ''' whole rows, or by fractional rows in the cost and signature sections.
    ''' </summary>
    Protected DekRamkaHeight As Integer = Scale(8)

    ''' <summary>
    ''' Text offset that DekDrawString adds on both axes so labels sit 2 px inside the cell corner;
    ''' DekDrawValue doubles it on x for left-aligned values, which therefore start 4 px in.
    ''' </summary>
    Protected TOX As Integer = 2 'Tekst Ofset X
    ''' <summary>
    ''' Vertical text offset, also added to the fixed 12 px drop in DekDrawValue, so values land 14
    ''' px below the row top, under the label line.
    ''' </summary>
    Protected TOY As Integer = 2

    Protected Const FOntName As String = "Arial"
    ''' <summary>
    ''' Bold 11 pt font for section titles; the regular 11 pt one below is for subsection titles,
    ''' and the 7 pt DekFont is the default for numbered field labels.
    ''' </summary>
    Protected DekFontNaglowekB As New Font(FOntName, 11, FontStyle.Bold)
    Protected DekFontNaglowek As New Font(FOntName, 11, FontStyle.Regular)
    Protected DekFont As New Font(FOntName, 7, FontStyle.Regular)
    ''' <summary>
    ''' Shared black pen for every frame and grid line; checkbox crosses use their own 2 px pen
    ''' instead.
    ''' </summary>
    Protected DekPen As New Pen(Color.Black)

    Protected DekBrush As New SolidBrush(Color.Black)
    ''' <summary>
    ''' The helpers assign DekFontValueLarge to DekFontValue just before drawing a prominent value
    ''' and assign DekFontValueNormal right after, so any value drawn between those two assignments
    ''' comes out large.
    ''' </summary>
    Protected DekFontValueLarge As New Font(FOntName, 10, FontStyle.Bold)
    Protected DekFontValueNormal As New Font(FOntName, 8, FontStyle.Bold)
    ''' <summary>
    ''' Current value font read by every DekDrawValue overload; it starts as its own 8 pt bold
    ''' instance and holds the DekFontValueNormal instance after the first switch back.
    ''' </summary>
    Protected DekFontValue As New Font(FOntName, 8, FontStyle.Bold)

    ''' <summary>
    ''' Side of a checkbox in pixels; DekKwadrat draws the square and DekDrawValueKwadrat draws the
    ''' cross over the same square, so both rely on this one size.
    ''' </summary>
    Private Const DekKwadratSize As Integer = 14

    ''' <summary>
    ''' Sets scaled page margins, the document name, a fixed page count of two and the two fill
    ''' colours: the darker one shades the header's number and status cells and the
    ''' office-annotation area, the lighter one every section band.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Margins = New Drawing.Printing.Margins(Scale(8), Scale(5), Scale(5), Scale(5))

        DocumentName = "Deklaracja PIT"
        ' The page count is fixed rather than measured from content; a form that draws on DekPage3
        ' or DekPage4 has to raise MaxPage, which is also the number Dek_Numer prints after the
        ' slash.
        CalculatePagesMode = enCalculatePagesMode.Fixed
        MaxPage = 2
        ColorWypelnieniaCiemnego = Color.Silver
        ColorWypelnieniaJasnego = Color.LightGray
    End Sub

    ''' <summary>
    ''' Calls the base Init before reading the version, then stores it as an Integer for the layout
    ''' helpers; until this runs the field holds 0, which matches none of the version cases below.
    ''' </summary>
    Public Overrides Sub Init()
        MyBase.Init()
        DeklaracjaWersja = Parameters("deklaracja.wersja", "")
    End Sub

    ''' <summary>Only the declaration forms hand on the version (and the fields).</summary>
    Public Overrides Function RequiredParameters() As String()
        ' The key listed here is the one Init reads into DeklaracjaWersja.
        Return {"deklaracja.wersja"}
    End Function

    ''' <summary>
    ''' Declarations return False here. The helpers in this class draw their frames without checking
    ''' this property; before shading they check only WydrukBezWypelnien.
    ''' </summary>
    Protected Overrides ReadOnly Property WydrukBezRamek() As Boolean
        Get
            Return False
        End Get
    End Property

#Region " Only Graf "
    ''' <summary>
    ''' Empty page hooks: a concrete form overrides the ones for its pages and builds them from the
    ''' section helpers; a page whose hook is not overridden prints blank.
    ''' </summary>
    Protected Overridable Sub DekPage1(ByVal G As Graphics)
    End Sub

    Protected Overridable Sub DekPage2(ByVal G As Graphics)
    End Sub

    Protected Overridable Sub DekPage3(ByVal G As Graphics)
    End Sub

    Protected Overridable Sub DekPage4(ByVal G As Graphics)
    End Sub

    ''' <summary>
    ''' Dispatches the current page number to its hook; page numbers outside 1 to 4 draw nothing.
    ''' </summary>
    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        Select Case CurrentPage
            Case 1 : DekPage1(g)
            Case 2 : DekPage2(g)
            Case 3 : DekPage3(g)
            Case 4 : DekPage4(g)
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Draws a label shifted by TOX and TOY into its cell. Y is declared ByRef but never assigned
    ''' here, so callers may pass either a variable or an expression without side effects.
    ''' </summary>
    Protected Sub DekDrawString(ByVal G As Graphics, ByVal Text As String, ByVal fnt As Font, ByVal X As Integer, ByRef Y As Integer, Optional ByVal Align As HorizontalAlignment = HorizontalAlignment.Left)
        DrawString(G, Text, fnt, X + TOX, Y + TOY, Align)
    End Sub

    ''' <summary>
    ''' Same as the overload above but always in the 7 pt DekFont used for numbered field labels.
    ''' </summary>
    Protected Sub DekDrawString(ByVal G As Graphics, ByVal Text As String, ByVal X As Integer, ByRef Y As Integer, Optional ByVal Align As HorizontalAlignment = HorizontalAlignment.Left)
        DrawString(G, Text, DekFont, X + TOX, Y + TOY, Align)
    End Sub

    ''' <summary>
    ''' Looks up the field text under "P" plus the number, with an empty default, and passes it on.
    ''' Y flows through by reference, so a caller handing in a plain variable sees it moved down 14
    ''' px. Most callers pass an expression such as Y + DekRamkaHeight * 2 instead, because VB
    ''' copies an expression into a temporary for a ByRef parameter and their own Y stays put.
    ''' </summary>
    Protected Sub DekDrawValue(ByVal G As Graphics, ByVal FieldNumber As Integer, ByVal X As Integer, ByRef Y As Integer, Optional ByVal Align As ContentAlignment = ContentAlignment.TopLeft)
        Dim S As String = Parameters("P" & CStr(FieldNumber), "")
        DekDrawValue(G, S, X, Y, Align)
    End Sub

    ''' <summary>
    ''' Only the horizontal part of the content alignment matters; top, middle and bottom behave
    ''' alike. Left values start 2 * TOX right of X, right values end TOX left of X, and centred
    ''' ones use X unchanged. With TOX 2 and X 100, a left value starts at 104 and a right value
    ''' ends at 98.
    ''' </summary>
    Protected Sub DekDrawValue(ByVal G As Graphics, ByVal Value As String, ByVal X As Integer, ByRef Y As Integer, Optional ByVal Align As ContentAlignment = ContentAlignment.TopLeft)
        Dim fA As HorizontalAlignment

        Select Case Align
            Case ContentAlignment.BottomLeft, ContentAlignment.MiddleLeft, ContentAlignment.TopLeft
                X = X + (TOX * 2)
                fA = HorizontalAlignment.Left
            Case ContentAlignment.BottomRight, ContentAlignment.MiddleRight, ContentAlignment.TopRight
                X = X - TOX
                fA = HorizontalAlignment.Right
            Case Else
                fA = HorizontalAlignment.Center
        End Select

        ' Drops the value 12 + TOY (14 px) below the row top so it sits under the label; being
        ' ByRef, this also moves the caller's variable when one was passed directly.
        Y = Y + (12 + TOY)
        DrawString(G, Value, DekFontValue, X, Y + 0, fA)
    End Sub

    ''' <summary>
    ''' Wraps a long field value inside the given cell, skipping the top 20 px where the label sits;
    ''' a 60 px tall cell leaves the text its lower 40 px.
    ''' </summary>
    Protected Sub DekDrawValue(ByVal G As Graphics, ByVal FieldNumber As Integer, ByVal Rect As Rectangle)
        Dim S As String = Parameters("P" & CStr(FieldNumber), "")
        Dim rect2 As Rectangle = New Rectangle(Rect.X, Rect.Y + 20, Rect.Width, Rect.Height - 20)
        DrawStringWrap(G, S, DekFontValue, Brushes.Black, rect2, 1, -1)
    End Sub

    ''' <summary>
    ''' Draws an empty 14 px checkbox and its caption in the small Tekst6 font, starting 1 px right
    ''' of the box and 2 px below its top.
    ''' </summary>
    Protected Sub DekKwadrat(ByVal G As Graphics, ByVal X As Integer, ByVal Y As Integer, ByVal Tekst As String)
        G.DrawRectangle(DekPen, X, Y, DekKwadratSize, DekKwadratSize)
        DrawString(G, Tekst, Fonts(enStandardFont.Tekst6), X + DekKwadratSize + 1, Y + 2, HorizontalAlignment.Left)
    End Sub

    ''' <summary>
    ''' Variant for long captions: the caption wraps inside a TekstSize rectangle placed right of
    ''' the box and top-aligned with it, and callers size its height in rows to fit the wrapped
    ''' lines.
    ''' </summary>
    Protected Sub DekKwadrat(ByVal G As Graphics, ByVal X As Integer, ByVal Y As Integer, ByVal Tekst As String, ByVal TekstSize As Size)
        G.DrawRectangle(DekPen, X, Y, DekKwadratSize, DekKwadratSize)
        Dim R As Rectangle = New Rectangle(X + DekKwadratSize + 1, Y + 0, TekstSize.Width, TekstSize.Height)
        DrawStringWrap(G, Tekst, Fonts(enStandardFont.Tekst6), Brushes.Black, R, 0, -1)
    End Sub

    Private Const MsgBoxCaption = "Deklaracja PIT"
    ''' <summary>
    ''' Crosses one box of a row of checkboxes according to the field's value. The value is read
    ''' with Val and lowered by one, so "1" crosses the box at tx(0), ty(0) and "2" the box at
    ''' tx(1), ty(1); tx and ty are parallel arrays of box corners.
    ''' </summary>
    Protected Sub DekDrawValueKwadrat(ByVal G As Graphics, ByVal FieldNumber As Integer, ByVal tx() As Integer, ByVal ty() As Integer)
        Dim NumerPola As Integer = -1
        Try
            ' A missing field defaults to "0", and any text Val reads as 0 also yields index -1.
            ' Both cases show an error box naming the field and then fall back to index 0, so the
            ' first box is crossed rather than none.
            NumerPola = Val(Parameters("P" & CStr(FieldNumber), CStr(0))) - 1
            If NumerPola = -1 Then MsgBox("Błąd dla pola nr:" & CStr(FieldNumber), MsgBoxStyle.Critical, MsgBoxCaption) : NumerPola = 0
        Catch
            MsgBox("Błąd dla pola nr:" & CStr(FieldNumber), MsgBoxStyle.Critical, MsgBoxCaption)
            NumerPola = 0
        End Try

        ' A value past the last box, such as "3" with two boxes (index 2), draws no cross at all;
        ' both arrays are checked because their lengths are independent.
        If NumerPola >= tx.Length Then Exit Sub
        If NumerPola >= ty.Length Then Exit Sub

        Dim x As Integer = tx(NumerPola)
        Dim y As Integer = ty(NumerPola)

        DekDrawValueKwadrat(G, x, y)
    End Sub

    ''' <summary>
    ''' Draws the cross as the two diagonals of the 14 px square whose top-left corner is x, y,
    ''' matching the box DekKwadrat draws at the same corner.
    ''' </summary>
    Protected Sub DekDrawValueKwadrat(ByVal G As Graphics, ByVal x As Integer, ByVal y As Integer)
        'Rysowanie krzyżyka
        Dim myPen As Pen = New Pen(Color.Black, 2)
        G.DrawLine(myPen, x, y, x + DekKwadratSize, y + DekKwadratSize)
        G.DrawLine(myPen, x, y + DekKwadratSize, x + DekKwadratSize, y)
        ' The 2 px pen is created on each call, so it is disposed here rather than kept like
        ' DekPen.
        myPen.Dispose()
    End Sub

    ''' <summary>Fills a rectangle in one colour with a brush that is disposed at once.</summary>
    Protected Sub DekWypelnij(ByVal G As Graphics, ByVal Kolor As Color, ByVal x As Single, ByVal y As Single, ByVal Width As Single, ByVal Height As Single)
        Using B As New SolidBrush(Kolor)
            G.FillRectangle(B, x, y, Width, Height)
        End Using
    End Sub
    ''' <summary>
    ''' Forwards the rectangle's corner and size to the overload above.
    ''' </summary>
    Protected Sub DekWypelnij(ByVal G As Graphics, ByVal Kolor As Color, ByVal R As Rectangle)
        DekWypelnij(G, Kolor, R.X, R.Y, R.Width, R.Height)
    End Sub

    ''' <summary>
    ''' Draws one amount row: a shaded cell from X0 to X1 with the wrapped text T1, the field number
    ''' T2 plus a dot at X1, and the field's value right-aligned at the page edge. T2 is both the
    ''' printed number and the key suffix, so "45" prints "45." and reads "P45". Only the top line
    ''' and two verticals are drawn; the next row supplies the bottom edge.
    ''' </summary>
    Protected Sub DekRamka2(ByVal G As Graphics, ByVal y As Integer, ByVal X1 As Integer, ByVal T1 As String, ByVal T2 As String, Optional ByVal X0 As Integer = -1, Optional ByVal Precision As Integer = 2)
        ' X0 of -1 means the standard indent DekRamkaLeft.
        If X0 = -1 Then X0 = DekRamkaLeft
        If Not WydrukBezWypelnien Then DekWypelnij(G, ColorWypelnieniaJasnego, X0, y, X1 - X0, DekRamkaHeight)
        G.DrawLine(DekPen, X0, y, PageWidth, y)
        G.DrawLine(DekPen, X0, y, X0, y + DekRamkaHeight)
        G.DrawLine(DekPen, X1, y, X1, y + DekRamkaHeight)
        DrawStringWrap(G, T1, DekFont, Brushes.Black, New Rectangle(X0, y, X1 - X0, DekRamkaHeight), 1, -1)
        DekDrawString(G, T2 & ".", X1, y, HorizontalAlignment.Left)
        ' The raw parameter text goes through fmtNumber with Precision decimal places, two by
        ' default, before drawing.
        Dim S As String = fmtNumber(Parameters("P" & T2, ""), Precision)
        ' Right alignment at PageWidth makes the value end TOX px left of the page edge, 14 px
        ' below the row top.
        DekDrawValue(G, S, PageWidth, y, ContentAlignment.TopRight)
    End Sub

    ''' <summary>
    ''' Draws the grid of one table row: a top line across all columns and a vertical RowHeight tall
    ''' at every entry of cols. cols lists ascending x positions including both outer edges, so {0,
    ''' 100, 250} gives two cells and three verticals. FillFirstCol shades cols(0) to cols(1) unless
    ''' fills are off, and the next row's call supplies the bottom edge.
    ''' </summary>
    Protected Sub DekTabLine(ByVal G As Graphics, ByVal Y As Integer, ByVal RowHeight As Integer, ByVal cols() As Integer, Optional ByVal FillFirstCol As Boolean = False)
        If FillFirstCol And Not WydrukBezWypelnien Then DekWypelnij(G, ColorWypelnieniaJasnego, cols(0), Y, cols(1) - cols(0), RowHeight)
        G.DrawLine(DekPen, cols(0), Y, cols(cols.Length - 1), Y)
        For X As Integer = 0 To cols.Length - 1
            G.DrawLine(DekPen, cols(X), Y, cols(X), Y + RowHeight)
        Next
    End Sub

    ''' <summary>
    ''' Centres each heading between its column's edges, so Teksty needs one entry per cell,
    ''' cols.Length - 1. The midpoint is a Double rounded by CInt, which rounds halves to even:
    ''' edges 0 and 101 give 50.5, drawn at 50.
    ''' </summary>
    Protected Sub DekTabHeader(ByVal G As Graphics, ByVal Y As Integer, ByVal cols() As Integer, ByVal Teksty() As String, ByVal hFont As Font)
        For X As Integer = 0 To cols.Length - 2
            DrawString(G, Teksty(X), hFont, CInt(cols(X) + (cols(X + 1) - cols(X)) / 2), Y + 0, HorizontalAlignment.Center)
        Next
    End Sub

    ''' <summary>
    ''' Teksty(0) wraps across the whole first cell as the row description. Each further entry gets
    ''' a dot appended and is printed as a field number at the left of columns 1 to cols.Length - 2.
    ''' With cols {0, 300, 400, 500} the row takes three texts.
    ''' </summary>
    Protected Sub DekTabText(ByVal G As Graphics, ByVal Y As Integer, ByVal Height As Integer, ByVal cols() As Integer, ByVal Teksty() As String, ByVal tFont As Font)
        DrawStringWrap(G, Teksty(0), tFont, Brushes.Black, New Rectangle(cols(0), Y, cols(1) - cols(0), Height), 1, -1)
        For X As Integer = 1 To cols.Length - 2
            DekDrawString(G, Teksty(X) & ".", tFont, cols(X), Y, HorizontalAlignment.Left)
        Next
    End Sub

    ''' <summary>
    ''' Numery(i) is the field number shown in column i + 1, and its formatted value is
    ''' right-aligned against that column's right edge, cols(i + 2). With cols {0, 300, 400, 500}
    ''' and Numery {31, 32}, P31 ends at 400 and P32 at 500. A number of 0 or less leaves its cell
    ''' empty.
    ''' </summary>
    Protected Sub DekTabValue(ByVal G As Graphics, ByVal Y As Integer, ByVal Height As Integer, ByVal cols() As Integer, ByVal Numery() As Integer, Optional ByVal Precision() As Integer = Nothing)
        Dim Cod As Integer, S As String
        For X As Integer = 1 To Numery.Length
            Cod = Numery(X - 1)
            If Cod > 0 Then
                ' Without a Precision array every value gets two decimals; with one, Precision(i)
                ' applies to Numery(i), so the two arrays must be at least equally long.
                If Precision Is Nothing Then
                    S = fmtNumber(Parameters("P" & CStr(Cod), ""), 2)
                Else
                    S = fmtNumber(Parameters("P" & CStr(Cod), ""), Precision(X - 1))
                End If
                ' Y + 0 hands DekDrawValue a copy, so its ByRef Y cannot move this row's Y between
                ' columns; passing Y itself would push each later value another 14 px down.
                DekDrawValue(G, S, cols(X + 1), Y + 0, ContentAlignment.TopRight)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws the identification strip at the very top of the page, at y 0 whatever Y is. It has a
    ''' wide cell for field 1 followed by document-number and status cells, and PitName and
    ''' DeklaracjaWersja choose the label of field 1. Only field 1 gets a value; the other two cells
    ''' get labels only.
    ''' </summary>
    Protected Sub Dek_Header(ByVal G As Graphics, ByRef Y As Integer, ByVal PitName As String)
        ' Cell edges: field 1 up to Scale(70), document number up to Scale(110), status up to
        ' Scale(128).
        Dim cols() As Integer = New Integer() {0, Scale(70), Scale(110), Scale(128)}

        ' PIT-2 versions 3 and 4 get a single unshaded identifier cell; every other form gets
        ' three cells, with the number and status cells shaded in the darker colour.
        If PitName = "PIT-2" And (DeklaracjaWersja = 3 Or DeklaracjaWersja = 4) Then
            G.DrawRectangle(DekPen, cols(0), 0, cols(1), DekRamkaHeight)
        Else
            If Not WydrukBezWypelnien Then DekWypelnij(G, Me.ColorWypelnieniaCiemnego, cols(1), 0, cols(3) - cols(1), DekRamkaHeight)
            G.DrawRectangle(DekPen, cols(0), 0, cols(3), DekRamkaHeight)
            G.DrawLine(DekPen, cols(1), 0, cols(1), DekRamkaHeight)
            G.DrawLine(DekPen, cols(2), 0, cols(2), DekRamkaHeight)
        End If


        ' Picks the wording for field 1. For PIT-4R, PIT-8AR and PIT-2 a version without a
        ' matching case leaves the cell unlabelled, while PIT-11 falls back to the older wording
        ' for any version outside 20 to 22.
        Select Case PitName

            Case "PIT-4R"
                Select Case DeklaracjaWersja
                    Case 2, 3
                        DekDrawString(G, "1. Numer identyfikacji podatkowej płatnika", cols(0), 0)
                    Case 4, 5
                        DekDrawString(G, "1. Identyfikator podatkowy płatnika", cols(0), 0)
                End Select

            Case "PIT-8AR"
                Select Case DeklaracjaWersja
                    Case 1, 2
                        DekDrawString(G, "1. Numer identyfikacji podatkowej płatnika", cols(0), 0)
                    Case 3, 4, 5
                        DekDrawString(G, "1. Identyfikator podatkowy płatnika", cols(0), 0)
                End Select


            Case "PIT-11"
                Select Case DeklaracjaWersja
                    Case 20, 21, 22
                        DekDrawString(G, "1. Identyfikator podatkowy płatnika", cols(0), 0)
                    Case Else
                        DekDrawString(G, "1. Numer identyfikacji podatkowej płatnika", cols(0), 0)
                End Select

            Case "PIT-2"
                Select Case DeklaracjaWersja
                    Case 2
                        'DEklaracja 2012.04
                        DekDrawString(G, "1. Numer identyfikacji podatkowej podatnika", cols(0), 0)

                    Case 3, 4
                        'Deklaracaj 2014.09 - 2019.03
                        Dim s As String = Parameters("P1", "")
                        s = s.Replace("-", "").Replace(" ", "")

                        If s.Length = 10 Then
                            DekDrawString(G, "1. identyfikator podatkowy NIP podatnika", cols(0), 0)
                        Else
                            DekDrawString(G, "1. numer PESEL podatnika", cols(0), 0)
                        End If
                End Select

            Case Else
                DekDrawString(G, "1. Numer identyfikacji podatkowej", cols(0), 0)
        End Select

        ' The same PIT-2 versions skip the number and status labels, matching the single cell
        ' drawn above.
        If PitName = "PIT-2" And (DeklaracjaWersja = 3 Or DeklaracjaWersja = 4) Then
            'Deklaracja 2014.09,2016.11 NIe ma pola na nr dokumentu

        Else
            DekDrawString(G, "2. Nr dokumentu", cols(1), 0)
            DekDrawString(G, "3. Status", cols(2), 0)
        End If

        ' Field 1 is printed in the large font. Y itself is passed here, so DekDrawValue moves the
        ' caller's Y down by 12 + TOY, and the lines below add one row plus 2 px before the form
        ' title.
        DekFontValue = DekFontValueLarge
        DekDrawValue(G, 1, cols(0), Y, ContentAlignment.TopLeft)
        DekFontValue = DekFontValueNormal

        Y = Y + DekRamkaHeight + 2
        DrawString(G, PitName, DekFontNaglowekB, 5, Y + 0, HorizontalAlignment.Left)
        ' Starting from Y 0 with TOY 2, the title is drawn at 16 + DekRamkaHeight and Y ends at 21
        ' + DekRamkaHeight.
        Y = Y + 5
    End Sub

    ''' <summary>
    ''' Draws a shaded box of label and description pairs. Counts(i) is the number of 12 px lines
    ''' reserved for pair i. Teksty holds all labels first and then all descriptions, so pair i uses
    ''' Teksty(i) and Teksty(i + Counts.Length). Counts {2, 1} needs four texts: labels at 0 and 1,
    ''' descriptions at 2 and 3.
    ''' </summary>
    Protected Sub Dek_Description(ByVal G As Graphics, ByRef Y As Integer, ByVal Teksty() As String, ByVal Counts() As Integer)
        Dim Width As Integer = Scale(30)
        Dim Height As Integer = 0

        For X As Integer = 0 To Counts.Length - 1
            ' Box height is 12 px per reserved line plus 1 px per pair; Counts {2, 1} gives 24 +
            ' 12 + 2 = 38.
            Height = Height + (Counts(X) * 12)
        Next
        Height = Height + (Counts.Length * 1)

        If Not WydrukBezWypelnien Then DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, Height)
        G.DrawRectangle(DekPen, 0, Y, PageWidth, Height)

        ' Y first advances TOY, then each pair's height plus 1, ending TOY past the frame bottom:
        ' from Y 100 with TOY 2 it goes 102, 127, 140, which is 100 + 38 + 2.
        Y = Y + TOY
        Dim R As Rectangle
        For X As Integer = 0 To Counts.Length - 1
            DrawString(G, Teksty(X), DekFont, TOX, Y + 0, HorizontalAlignment.Left)
            ' Descriptions wrap from x Scale(30) to 10 px short of the page edge; the box height
            ' comes only from Counts, never from the length of the text.
            R = New Rectangle(Width, Y, PageWidth - Width - 10, (Counts(X) * 12))
            DrawStringWrap(G, Teksty(X + Counts.Length), DekFont, Brushes.Black, R, 0, -1)
            Y = Y + R.Height + 1
        Next
    End Sub

    ''' <summary>
    ''' Draws section A in two rows: a shaded title row completed by T1, and an indented white cell
    ''' for field Numer whose label is the number followed by T2, with the value in the large font.
    ''' Y advances by two rows.
    ''' </summary>
    Protected Sub Dek_MiejsceSkladania(ByVal G As Graphics, ByRef Y As Integer, ByVal Numer As Integer, ByVal T1 As String, ByVal T2 As String)
        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 2 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight)
        End If
        G.DrawRectangle(DekPen, 0, Y, PageWidth, 2 * DekRamkaHeight)
        G.DrawRectangle(DekPen, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight)
        DekDrawString(G, "A. MIEJSCE SKŁADANIA " & T1, DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)
        ' T2 is appended directly after the number with no separator, so it has to supply its own
        ' dot and space.
        DekDrawString(G, CStr(Numer) & T2, DekRamkaLeft, Y + DekRamkaHeight, HorizontalAlignment.Left)

        DekFontValue = DekFontValueLarge
        ' Y + DekRamkaHeight is an expression, so the ByRef Y inside DekDrawValue changes only a
        ' temporary and this section's Y stays put until the final advance.
        DekDrawValue(G, Numer, DekRamkaLeft, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekFontValue = DekFontValueNormal

        Y = Y + (2 * DekRamkaHeight)
    End Sub

    ''' <summary>
    ''' Draws section A in three rows: the title, the office field Numer, and a purpose row with two
    ''' checkboxes for field Numer + 1. T3 names the document in both captions ("informacji" by
    ''' default), and Odnosnik is the footnote mark appended to the correction caption. Y advances
    ''' by three rows.
    ''' </summary>
    Protected Sub Dek_MiejsceCelSkladania(ByVal G As Graphics, ByRef Y As Integer, ByVal Numer As Integer, ByVal T1 As String, ByVal T2 As String, Optional ByVal T3 As String = "informacji", Optional ByVal Odnosnik As String = "2)")
        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 3 * DekRamkaHeight)
            ' Fills go first so the grid lines and text drawn afterwards stay on top; one white
            ' fill covers both inner rows.
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight * 2)
        End If
        G.DrawRectangle(DekPen, 0, Y, PageWidth, 3 * DekRamkaHeight)
        G.DrawRectangle(DekPen, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight)
        G.DrawRectangle(DekPen, DekRamkaLeft, Y + (DekRamkaHeight * 2), PageWidth - DekRamkaLeft, DekRamkaHeight)
        DekDrawString(G, "A. MIEJSCE I CEL SKŁADANIA " & T1, DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)
        DekDrawString(G, CStr(Numer) & T2, DekRamkaLeft, Y + DekRamkaHeight, HorizontalAlignment.Left)

        DekFontValue = DekFontValueLarge
        DekDrawValue(G, Numer, DekRamkaLeft, Y + DekRamkaHeight, ContentAlignment.TopLeft)
        DekFontValue = DekFontValueNormal

        DekDrawString(G, CStr(Numer + 1) & ". Cel złożenia formularza:", DekRamkaLeft, Y + (DekRamkaHeight * 2), HorizontalAlignment.Left)

        Dim X1 As Integer = DekRamkaLeft + Scale(60)
        Dim X2 As Integer = DekRamkaLeft + Scale(100)
        ' The checkboxes sit 12 px below the top of the third row, under its label; a field Numer
        ' + 1 value of "1" crosses the box at X1 and "2" the box at X2.
        Dim y0 As Integer = Y + (2 * DekRamkaHeight) + 12

        DekKwadrat(G, X1, y0, "1. złożenie " & T3)
        DekKwadrat(G, X2, y0, "2. korekta " & T3 & " " & Odnosnik)

        DekDrawValueKwadrat(G, Numer + 1, New Integer() {X1, X2}, New Integer() {y0, y0})

        Y = Y + (3 * DekRamkaHeight)
    End Sub

    ''' <summary>
    ''' Form kinds passed to the section helpers; several of them choose title wording, row headings
    ''' or column counts from it together with DeklaracjaWersja.
    ''' </summary>
    Protected Enum enDeklaracja
        PIT4
        PIT40
        PIT11
        PIT2
        PIT8AR
        PIT4R
    End Enum

    ''' <summary>
    ''' Draws section B in five rows: title, B.1 subtitle, payer-type checkboxes (field StartNumer),
    ''' and a cell for field StartNumer + 1 spanning the last two rows, since no line separates
    ''' them. The address block follows with fields StartNumer + 2 to StartNumer + 11.
    ''' NaglowekWiersza, when given, replaces the default label of the name cell.
    ''' </summary>
    Protected Sub Dek_Daneplatnika(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal Deklaracja As enDeklaracja, Optional ByVal NaglowekWiersza As String = "")
        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 5 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + (DekRamkaHeight * 2), PageWidth - DekRamkaLeft, DekRamkaHeight * 3)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, 5 * DekRamkaHeight)
        G.DrawLine(DekPen, 0, Y + DekRamkaHeight, PageWidth, Y + DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, PageWidth, Y + DekRamkaHeight * 3)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, DekRamkaLeft, Y + DekRamkaHeight * 5)

        DekDrawString(G, "B. DANE PŁATNIKA", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, "B.1. DANE IDENTYFIKACYJNE", DekFontNaglowek, 2, Y + DekRamkaHeight, HorizontalAlignment.Left)

        ' VB's And binds tighter than Or, so this reads as (PIT40 at version 17) Or PIT4R Or
        ' PIT8AR; those kinds get the default label without PESEL, all others the one with it.
        If Deklaracja = enDeklaracja.PIT40 And DeklaracjaWersja = 17 Or Deklaracja = enDeklaracja.PIT4R Or Deklaracja = enDeklaracja.PIT8AR Then
            If NaglowekWiersza = "" Then NaglowekWiersza = "Nazwa pełna, REGON */ Nazwisko, pierwsze imię, data urodzenia**"
        Else
            If NaglowekWiersza = "" Then NaglowekWiersza = "Nazwa pełna, REGON */ Nazwisko, pierwsze imię, data urodzenia, PESEL **"
        End If
        DekDrawString(G, CStr(StartNumer) & ". Rodzaj płatnika:", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 1) & ". " & NaglowekWiersza, DekRamkaLeft, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)
        ' Both footnotes sit at a fixed 23 px below the block top, an offset that does not scale
        ' with DekRamkaHeight.
        DrawString(G, "*-dotyczy płatnika niebędącego osobą fizyczną", Fonts(enStandardFont.Tekst6), Scale(40), Y + 23, HorizontalAlignment.Left)
        DrawString(G, "**-dotyczy płatnika będącego osobą fizyczną", Fonts(enStandardFont.Tekst6), Scale(100), Y + 23, HorizontalAlignment.Left)

        Dim X1 As Integer = DekRamkaLeft + Scale(40)
        Dim X2 As Integer = DekRamkaLeft + Scale(100)
        Dim y0 As Integer = Y + (2 * DekRamkaHeight) + 12

        DekKwadrat(G, X1, y0, "1. płatnik niebędący osobą fizyczną")
        DekKwadrat(G, X2, y0, "2. osoba fizyczna")

        ' A field StartNumer value of "1" crosses the first box at X1 and "2" the second at X2.
        DekDrawValueKwadrat(G, StartNumer, New Integer() {X1, X2}, New Integer() {y0, y0})

        DekFontValue = DekFontValueLarge
        DekDrawValue(G, StartNumer + 1, DekRamkaLeft, Y + (DekRamkaHeight * 3), ContentAlignment.TopLeft)
        DekFontValue = DekFontValueNormal

        ' Advances past all five rows; Dek_Adres then draws its own framed block starting there
        ' and advances Y further.
        Y = Y + (5 * DekRamkaHeight)
        Dek_Adres(G, Y, StartNumer + 2, "B", Deklaracja)
    End Sub

    ''' <summary>
    ''' Variant of section B with separate rows, both in the large font, for the full name and REGON
    ''' field (StartNumer + 1) and the surname, first name and birth date field (StartNumer + 2).
    ''' The address block follows with fields from StartNumer + 3.
    ''' </summary>
    Protected Sub Dek_Daneplatnika2(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal Deklaracja As enDeklaracja)
        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 6 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + (DekRamkaHeight * 2), PageWidth - DekRamkaLeft, DekRamkaHeight * 4)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, 6 * DekRamkaHeight)
        G.DrawLine(DekPen, 0, Y + DekRamkaHeight, PageWidth, Y + DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, PageWidth, Y + DekRamkaHeight * 3)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 4, PageWidth, Y + DekRamkaHeight * 4)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, DekRamkaLeft, Y + DekRamkaHeight * 6)

        DekDrawString(G, "B. DANE PŁATNIKA", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, "B.1. DANE IDENTYFIKACYJNE", DekFontNaglowek, 2, Y + DekRamkaHeight, HorizontalAlignment.Left)

        DekDrawString(G, CStr(StartNumer) & ". Rodzaj płatnika:", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 1) & ". Nazwa pełna, REGON*", DekRamkaLeft, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 2) & ". Nazwisko, pierwsze imię, data urodzenia**", DekRamkaLeft, Y + DekRamkaHeight * 4, HorizontalAlignment.Left)
        DrawString(G, "*-dotyczy płatnika niebędącego osobą fizyczną", Fonts(enStandardFont.Tekst6), Scale(40), Y + 23, HorizontalAlignment.Left)
        DrawString(G, "**-dotyczy płatnika będącego osobą fizyczną", Fonts(enStandardFont.Tekst6), Scale(100), Y + 23, HorizontalAlignment.Left)

        Dim X1 As Integer = DekRamkaLeft + Scale(40)
        Dim X2 As Integer = DekRamkaLeft + Scale(100)
        Dim y0 As Integer = Y + (2 * DekRamkaHeight) + 12

        DekKwadrat(G, X1, y0, "1. płatnik niebędący osobą fizyczną")
        DekKwadrat(G, X2, y0, "2. osoba fizyczna")

        DekDrawValueKwadrat(G, StartNumer, New Integer() {X1, X2}, New Integer() {y0, y0})

        DekFontValue = DekFontValueLarge
        DekDrawValue(G, StartNumer + 1, DekRamkaLeft, Y + (DekRamkaHeight * 3), ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, DekRamkaLeft, Y + (DekRamkaHeight * 4), ContentAlignment.TopLeft)
        DekFontValue = DekFontValueNormal


        Y = Y + (5 * DekRamkaHeight)
        Dek_Adres(G, Y, StartNumer + 3, "B", Deklaracja)
    End Sub

    ''' <summary>
    ''' Compact three-row payer section with no subtitle and no address: title, type checkboxes
    ''' (field StartNumer) and one identification cell (field StartNumer + 1) labelled with
    ''' NaglowekWiersza. Y advances three rows.
    ''' </summary>
    Protected Sub Dek_Daneplatnika3(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal Deklaracja As enDeklaracja, Optional ByVal NaglowekWiersza As String = "")
        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 3 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + (DekRamkaHeight * 1), PageWidth - DekRamkaLeft, DekRamkaHeight * 2)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, 3 * DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 1, PageWidth, Y + DekRamkaHeight * 1)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 1, DekRamkaLeft, Y + DekRamkaHeight * 3)

        DekDrawString(G, "B. DANE IDENTYFIKACYJNE PŁATNIKA", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)

        ' Unlike Dek_Daneplatnika, any PIT40, PIT4R or PIT8AR form gets the label without PESEL
        ' here, whatever the version.
        If Deklaracja = enDeklaracja.PIT40 Or Deklaracja = enDeklaracja.PIT4R Or Deklaracja = enDeklaracja.PIT8AR Then
            If NaglowekWiersza = "" Then NaglowekWiersza = "Nazwa pełna, REGON */ Nazwisko, pierwsze imię, data urodzenia**"
        Else
            If NaglowekWiersza = "" Then NaglowekWiersza = "Nazwa pełna, REGON */ Nazwisko, pierwsze imię, data urodzenia, PESEL **"
        End If

        DekDrawString(G, CStr(StartNumer) & ". Rodzaj płatnika:", DekRamkaLeft, Y + DekRamkaHeight * 1, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 1) & ". " & NaglowekWiersza, DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)

        DrawString(G, "*-dotyczy płatnika niebędącego osobą fizyczną", Fonts(enStandardFont.Tekst6), Scale(40), Y + 23, HorizontalAlignment.Left)
        DrawString(G, "**-dotyczy płatnika będącego osobą fizyczną", Fonts(enStandardFont.Tekst6), Scale(100), Y + 23, HorizontalAlignment.Left)

        Dim X1 As Integer = DekRamkaLeft + Scale(40)
        Dim X2 As Integer = DekRamkaLeft + Scale(100)
        ' The checkbox row is the second row in this layout, so the boxes sit 12 px below its top.
        Dim y0 As Integer = Y + (DekRamkaHeight * 1) + 12

        DekKwadrat(G, X1, y0, "1. płatnik niebędący osobą fizyczną")
        DekKwadrat(G, X2, y0, "2. osoba fizyczna")

        DekDrawValueKwadrat(G, StartNumer, New Integer() {X1, X2}, New Integer() {y0, y0})

        DekFontValue = DekFontValueLarge
        DekDrawValue(G, StartNumer + 1, DekRamkaLeft, Y + (DekRamkaHeight * 2), ContentAlignment.TopLeft)
        DekFontValue = DekFontValueNormal

        Y = Y + 3 * DekRamkaHeight
    End Sub

    ''' <summary>
    ''' Four-row payer section with no address: title, type checkboxes (field StartNumer), then the
    ''' full name and REGON (StartNumer + 1) and the surname, first name and birth date (StartNumer
    ''' + 2) on rows of their own in the large font. Y advances four rows.
    ''' </summary>
    Protected Sub Dek_Daneplatnika4(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal Deklaracja As enDeklaracja)
        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, DekRamkaHeight * 4)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight * 3)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, DekRamkaHeight * 4)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 1, PageWidth, Y + DekRamkaHeight * 1)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, PageWidth, Y + DekRamkaHeight * 3)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 1, DekRamkaLeft, Y + DekRamkaHeight * 4)

        DekDrawString(G, "B. DANE IDENTYFIKACYJNE PŁATNIKA", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer) & ". Rodzaj płatnika:", DekRamkaLeft, Y + DekRamkaHeight * 1, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 1) & ". Nazwa pełna, REGON*", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 2) & ". Nazwisko, pierwsze imię, data urodzenia**", DekRamkaLeft, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)

        DrawString(G, "*-dotyczy płatnika niebędącego osobą fizyczną", Fonts(enStandardFont.Tekst6), Scale(40), Y + 23, HorizontalAlignment.Left)
        DrawString(G, "**-dotyczy płatnika będącego osobą fizyczną", Fonts(enStandardFont.Tekst6), Scale(100), Y + 23, HorizontalAlignment.Left)

        Dim X1 As Integer = DekRamkaLeft + Scale(40)
        Dim X2 As Integer = DekRamkaLeft + Scale(100)
        Dim y0 As Integer = Y + (DekRamkaHeight * 1) + 12

        DekKwadrat(G, X1, y0, "1. płatnik niebędący osobą fizyczną")
        DekKwadrat(G, X2, y0, "2. osoba fizyczna")

        DekDrawValueKwadrat(G, StartNumer, New Integer() {X1, X2}, New Integer() {y0, y0})

        DekFontValue = DekFontValueLarge
        DekDrawValue(G, StartNumer + 1, DekRamkaLeft, Y + (DekRamkaHeight * 2), ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, DekRamkaLeft, Y + (DekRamkaHeight * 3), ContentAlignment.TopLeft)
        DekFontValue = DekFontValueNormal

        Y = Y + 4 * DekRamkaHeight
    End Sub


    ''' <summary>
    ''' Draws a four-row address block: a heading row titled by Litera, then three rows holding ten
    ''' consecutive fields from StartNumer. The rows hold country, province and county; commune,
    ''' street, house number and flat number; then town, postal code and post office. Each field's
    ''' label and value start at the same x, and Y advances four rows.
    ''' </summary>
    Protected Sub Dek_Adres(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal Litera As String, ByVal Deklaracja As enDeklaracja)
        ' Column positions are offsets added to DekRamkaHeight; AdresCol4 and AdresCol9 are equal
        ' but lie on different rows, so the county and post-office cells start at the same x.
        Dim AdresCol2 As Integer = DekRamkaHeight + Scale(40)
        Dim AdresCol3 As Integer = DekRamkaHeight + Scale(50)
        Dim AdresCol7 As Integer = DekRamkaHeight + Scale(75)
        Dim AdresCol9 As Integer = DekRamkaHeight + Scale(100)

        Dim AdresCol4 As Integer = DekRamkaHeight + Scale(100)
        Dim AdresCol5 As Integer = DekRamkaHeight + Scale(130)
        Dim AdresCol6 As Integer = DekRamkaHeight + Scale(150)

        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 4 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight * 3)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, 4 * DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight, PageWidth, Y + DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + (2 * DekRamkaHeight), PageWidth, Y + (2 * DekRamkaHeight))
        G.DrawLine(DekPen, DekRamkaLeft, Y + (3 * DekRamkaHeight), PageWidth, Y + (3 * DekRamkaHeight))
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight, DekRamkaLeft, Y + (4 * DekRamkaHeight))

        G.DrawLine(DekPen, AdresCol2, Y + DekRamkaHeight, AdresCol2, Y + (2 * DekRamkaHeight))
        G.DrawLine(DekPen, AdresCol4, Y + DekRamkaHeight, AdresCol4, Y + (2 * DekRamkaHeight))

        G.DrawLine(DekPen, AdresCol3, Y + (2 * DekRamkaHeight), AdresCol3, Y + (3 * DekRamkaHeight))
        G.DrawLine(DekPen, AdresCol5, Y + (2 * DekRamkaHeight), AdresCol5, Y + (3 * DekRamkaHeight))
        G.DrawLine(DekPen, AdresCol6, Y + (2 * DekRamkaHeight), AdresCol6, Y + (3 * DekRamkaHeight))

        G.DrawLine(DekPen, AdresCol7, Y + (3 * DekRamkaHeight), AdresCol7, Y + (4 * DekRamkaHeight))
        G.DrawLine(DekPen, AdresCol9, Y + (3 * DekRamkaHeight), AdresCol9, Y + (4 * DekRamkaHeight))

        ' Only "B" and "C" have heading texts; any other letter leaves the heading row empty.
        Select Case Litera
            Case "B"
                DekDrawString(G, Litera & ".2. ADRES SIEDZIBY * / ADRES ZAMIESZKANIA **", DekFontNaglowek, 2, Y + 0, HorizontalAlignment.Left)
            Case "C"
                DekDrawString(G, Litera & ".2. ADRES ZAMIESZKANIA", DekFontNaglowek, 2, Y + 0, HorizontalAlignment.Left)
        End Select

        DekDrawString(G, CStr(StartNumer) & ". Kraj", DekRamkaLeft, Y + (1 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 1) & ". Województwo", AdresCol2, Y + (1 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 2) & ". Powiat", AdresCol4, Y + (1 * DekRamkaHeight), HorizontalAlignment.Left)

        DekDrawString(G, CStr(StartNumer + 3) & ". Gmina", DekRamkaLeft, Y + (2 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 4) & ". Ulica", AdresCol3, Y + (2 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 5) & ". Nr domu", AdresCol5, Y + (2 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 6) & ". Nr lokalu", AdresCol6, Y + (2 * DekRamkaHeight), HorizontalAlignment.Left)

        DekDrawString(G, CStr(StartNumer + 7) & ". Miejscowość", DekRamkaLeft, Y + (3 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 8) & ". Kod pocztowy", AdresCol7, Y + (3 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 9) & ". Poczta", AdresCol9, Y + (3 * DekRamkaHeight), HorizontalAlignment.Left)

        ' Values are drawn after all labels, each from an expression Y + n * DekRamkaHeight, so
        ' the ByRef parameter never moves Y itself.
        DekDrawValue(G, StartNumer, DekRamkaLeft, Y + 1 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 1, AdresCol2, Y + 1 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, AdresCol4, Y + 1 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 3, DekRamkaLeft, Y + 2 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 4, AdresCol3, Y + 2 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 5, AdresCol5, Y + 2 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 6, AdresCol6, Y + 2 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 7, DekRamkaLeft, Y + 3 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 8, AdresCol7, Y + 3 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 9, AdresCol9, Y + 3 * DekRamkaHeight, ContentAlignment.TopLeft)

        Y = Y + 4 * DekRamkaHeight
    End Sub

    ''' <summary>
    ''' Draws the same ten address fields in the same columns as Dek_Adres, but in three rows with
    ''' no heading, fill or outer frame. It draws inside a frame the caller already drew, starting
    ''' at Y itself and adding only the internal row and column lines. Y advances three rows.
    ''' </summary>
    Protected Sub Dek_Adres2(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal Litera As String, ByVal Deklaracja As enDeklaracja)
        Dim AdresCol2 As Integer = DekRamkaHeight + Scale(40)
        Dim AdresCol3 As Integer = DekRamkaHeight + Scale(50)
        Dim AdresCol7 As Integer = DekRamkaHeight + Scale(75)
        Dim AdresCol9 As Integer = DekRamkaHeight + Scale(100)

        Dim AdresCol4 As Integer = DekRamkaHeight + Scale(100)
        Dim AdresCol5 As Integer = DekRamkaHeight + Scale(130)
        Dim AdresCol6 As Integer = DekRamkaHeight + Scale(150)

        G.DrawLine(DekPen, DekRamkaLeft, Y + (1 * DekRamkaHeight), PageWidth, Y + (1 * DekRamkaHeight))
        G.DrawLine(DekPen, DekRamkaLeft, Y + (2 * DekRamkaHeight), PageWidth, Y + (2 * DekRamkaHeight))

        G.DrawLine(DekPen, AdresCol2, Y + (0 * DekRamkaHeight), AdresCol2, Y + (1 * DekRamkaHeight))
        G.DrawLine(DekPen, AdresCol4, Y + (0 * DekRamkaHeight), AdresCol4, Y + (1 * DekRamkaHeight))

        G.DrawLine(DekPen, AdresCol3, Y + (1 * DekRamkaHeight), AdresCol3, Y + (2 * DekRamkaHeight))
        G.DrawLine(DekPen, AdresCol5, Y + (1 * DekRamkaHeight), AdresCol5, Y + (2 * DekRamkaHeight))
        G.DrawLine(DekPen, AdresCol6, Y + (1 * DekRamkaHeight), AdresCol6, Y + (2 * DekRamkaHeight))

        G.DrawLine(DekPen, AdresCol7, Y + (2 * DekRamkaHeight), AdresCol7, Y + (3 * DekRamkaHeight))
        G.DrawLine(DekPen, AdresCol9, Y + (2 * DekRamkaHeight), AdresCol9, Y + (3 * DekRamkaHeight))

        ' Y is saved and restored before the values are drawn, so the label pass and the value
        ' pass start from the same row top.
        Dim Ystart As Integer = Y
        DekDrawString(G, CStr(StartNumer) & ". Kraj", DekRamkaLeft, Y + (0 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 1) & ". Województwo", AdresCol2, Y + (0 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 2) & ". Powiat", AdresCol4, Y + (0 * DekRamkaHeight), HorizontalAlignment.Left)

        DekDrawString(G, CStr(StartNumer + 3) & ". Gmina", DekRamkaLeft, Y + (1 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 4) & ". Ulica", AdresCol3, Y + (1 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 5) & ". Nr domu", AdresCol5, Y + (1 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 6) & ". Nr lokalu", AdresCol6, Y + (1 * DekRamkaHeight), HorizontalAlignment.Left)

        DekDrawString(G, CStr(StartNumer + 7) & ". Miejscowość", DekRamkaLeft, Y + (2 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 8) & ". Kod pocztowy", AdresCol7, Y + (2 * DekRamkaHeight), HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 9) & ". Poczta", AdresCol9, Y + (2 * DekRamkaHeight), HorizontalAlignment.Left)

        Y = Ystart
        DekDrawValue(G, StartNumer, DekRamkaLeft, Y + 0 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 1, AdresCol2, Y + 0 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, AdresCol4, Y + 0 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 3, DekRamkaLeft, Y + 1 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 4, AdresCol3, Y + 1 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 5, AdresCol5, Y + 1 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 6, AdresCol6, Y + 1 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 7, DekRamkaLeft, Y + 2 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 8, AdresCol7, Y + 2 * DekRamkaHeight, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 9, AdresCol9, Y + 2 * DekRamkaHeight, ContentAlignment.TopLeft)

        Y = Y + 3 * DekRamkaHeight
    End Sub

    'Para podatnika zbyt szeroka
    Protected Sub Dek_Danepodatnika(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal Deklaracja As enDeklaracja)
        ' Draws section C: title, C.1 subtitle, the tax identifier (StartNumer) and surname on the
        ' first data row, first name and birth date on the second. The address block follows under
        ' letter "C" with fields StartNumer + 4 to StartNumer + 13. Col3 splits the first data row
        ' and Col4 the second; both are offsets added to DekRamkaHeight.
        Dim DanepodatnikaCol3 As Integer = DekRamkaHeight + Scale(60)
        Dim DanepodatnikaCol4 As Integer = DekRamkaHeight + Scale(85)

        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 4 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + (DekRamkaHeight * 2), PageWidth - DekRamkaLeft, DekRamkaHeight * 2)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, 4 * DekRamkaHeight)
        G.DrawLine(DekPen, 0, Y + DekRamkaHeight, PageWidth, Y + DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, PageWidth, Y + DekRamkaHeight * 3)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, DekRamkaLeft, Y + DekRamkaHeight * 4)


        G.DrawLine(DekPen, DanepodatnikaCol3, Y + DekRamkaHeight * 2, DanepodatnikaCol3, Y + DekRamkaHeight * 3)
        G.DrawLine(DekPen, DanepodatnikaCol4, Y + DekRamkaHeight * 3, DanepodatnikaCol4, Y + DekRamkaHeight * 4)

        DekDrawString(G, "C. DANE PODATNIKA", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, "C.1. DANE IDENTYFIKACYJNE", DekFontNaglowek, 2, Y + DekRamkaHeight, HorizontalAlignment.Left)

        DekDrawString(G, CStr(StartNumer) & ". Numer identyfikacji podatkowej", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 1) & ". Nazwisko", DanepodatnikaCol3, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 2) & ". Pierwsze imię", DekRamkaLeft, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 3) & ". Data urodzenia", DanepodatnikaCol4, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)

        DekDrawValue(G, StartNumer, DekRamkaLeft, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 1, DanepodatnikaCol3, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, DekRamkaLeft, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 3, DanepodatnikaCol4, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)

        Y = Y + 4 * DekRamkaHeight
        Dek_Adres(G, Y, StartNumer + 4, "C", Deklaracja)
    End Sub

    'Para podatnika zbyt szeroka
    Protected Sub Dek_Danepodatnika2(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal Deklaracja As enDeklaracja)
        ' Section C with the identifier alone on the first data row and surname, first name and
        ' birth date side by side on the second, split at DekRamkaLeft plus Scale(70) and
        ' Scale(140). The address fields follow from StartNumer + 4.
        Dim DanepodatnikaCol3 As Integer = DekRamkaLeft + Scale(70)
        Dim DanepodatnikaCol4 As Integer = DekRamkaLeft + Scale(140)

        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 4 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + (DekRamkaHeight * 2), PageWidth - DekRamkaLeft, DekRamkaHeight * 2)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, 4 * DekRamkaHeight)
        G.DrawLine(DekPen, 0, Y + DekRamkaHeight, PageWidth, Y + DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, PageWidth, Y + DekRamkaHeight * 3)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, DekRamkaLeft, Y + DekRamkaHeight * 4)


        G.DrawLine(DekPen, DanepodatnikaCol3, Y + DekRamkaHeight * 3, DanepodatnikaCol3, Y + DekRamkaHeight * 4)
        G.DrawLine(DekPen, DanepodatnikaCol4, Y + DekRamkaHeight * 3, DanepodatnikaCol4, Y + DekRamkaHeight * 4)

        DekDrawString(G, "C. DANE PODATNIKA", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, "C.1. DANE IDENTYFIKACYJNE", DekFontNaglowek, 2, Y + DekRamkaHeight, HorizontalAlignment.Left)

        ' Same length rule as the header: dashes and spaces are stripped, exactly 10 characters
        ' gives the NIP label, and any other length, an empty field included, gives the PESEL
        ' label.
        Dim Nip As String = Parameters("P" & CStr(StartNumer), "").Replace("-", "").Replace(" ", "")
        Dim czyNip As Boolean = IIf(Nip.Length = 10, True, False)

        If czyNip = True Then
            DekDrawString(G, CStr(StartNumer) & ". identyfikator podatkowy NIP", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        Else
            DekDrawString(G, CStr(StartNumer) & ". numer PESEL", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        End If
        DekDrawString(G, CStr(StartNumer + 1) & ". Nazwisko", DekRamkaLeft, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 2) & ". Pierwsze imię", DanepodatnikaCol3, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 3) & ". Data urodzenia", DanepodatnikaCol4, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)

        DekDrawValue(G, StartNumer, DekRamkaLeft, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 1, DekRamkaLeft, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, DanepodatnikaCol3, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 3, DanepodatnikaCol4, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)

        Y = Y + 4 * DekRamkaHeight
        Dek_Adres(G, Y, StartNumer + 4, "C", Deklaracja)
    End Sub

    'Para podatnika zbyt szeroka
    Protected Sub Dek_Danepodatnika4(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal Deklaracja As enDeklaracja)
        ' Section C with the identifier and birth date on the first data row and surname and first
        ' name on the second. Both rows are split at DekRamkaLeft + Scale(100) by one vertical
        ' line spanning them, and the address fields follow from StartNumer + 4.
        Dim DanepodatnikaCol3 As Integer = DekRamkaLeft + Scale(100)

        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 4 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + (DekRamkaHeight * 2), PageWidth - DekRamkaLeft, DekRamkaHeight * 2)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, 4 * DekRamkaHeight)
        G.DrawLine(DekPen, 0, Y + DekRamkaHeight, PageWidth, Y + DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, PageWidth, Y + DekRamkaHeight * 3)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, DekRamkaLeft, Y + DekRamkaHeight * 4)


        G.DrawLine(DekPen, DanepodatnikaCol3, Y + DekRamkaHeight * 2, DanepodatnikaCol3, Y + DekRamkaHeight * 4)

        DekDrawString(G, "C. DANE PODATNIKA", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, "C.1. DANE IDENTYFIKACYJNE", DekFontNaglowek, 2, Y + DekRamkaHeight, HorizontalAlignment.Left)

        Dim Nip As String = Parameters("P" & CStr(StartNumer), "").Replace("-", "").Replace(" ", "")
        Dim czyNip As Boolean = IIf(Nip.Length = 10, True, False)

        If czyNip = True Then
            DekDrawString(G, CStr(StartNumer) & ". identyfikator podatkowy NIP", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        Else
            DekDrawString(G, CStr(StartNumer) & ". numer PESEL", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        End If

        DekDrawString(G, CStr(StartNumer + 1) & ". Data urodzenia", DanepodatnikaCol3, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 2) & ". Nazwisko", DekRamkaLeft, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 3) & ". Pierwsze imię", DanepodatnikaCol3, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)

        DekDrawValue(G, StartNumer, DekRamkaLeft, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 1, DanepodatnikaCol3, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, DekRamkaLeft, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 3, DanepodatnikaCol3, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)

        Y = Y + 4 * DekRamkaHeight
        Dek_Adres(G, Y, StartNumer + 4, "C", Deklaracja)
    End Sub


    'Dla PIT-2
    Protected Sub Dek_Danepodatnika3(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal Deklaracja As enDeklaracja)
        ' Section C with five identity fields: identifier and surname on the first data row; first
        ' name, birth date (at Col3) and PESEL (at Col4) on the second. The address block then
        ' takes fields from StartNumer + 5.
        Dim DanepodatnikaCol3 As Integer = DekRamkaHeight + Scale(60)
        Dim DanepodatnikaCol4 As Integer = DekRamkaHeight + Scale(85)
        Dim DanepodatnikaCol5 As Integer = DekRamkaHeight + Scale(100)

        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 4 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + (DekRamkaHeight * 2), PageWidth - DekRamkaLeft, DekRamkaHeight * 2)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, 4 * DekRamkaHeight)
        G.DrawLine(DekPen, 0, Y + DekRamkaHeight, PageWidth, Y + DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, PageWidth, Y + DekRamkaHeight * 3)

        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, DekRamkaLeft, Y + DekRamkaHeight * 4)
        G.DrawLine(DekPen, DanepodatnikaCol3, Y + DekRamkaHeight * 2, DanepodatnikaCol3, Y + DekRamkaHeight * 3)
        G.DrawLine(DekPen, DanepodatnikaCol3, Y + DekRamkaHeight * 3, DanepodatnikaCol3, Y + DekRamkaHeight * 4)

        G.DrawLine(DekPen, DanepodatnikaCol4, Y + DekRamkaHeight * 3, DanepodatnikaCol4, Y + DekRamkaHeight * 4)

        DekDrawString(G, "C. DANE PODATNIKA", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, "C.1. DANE IDENTYFIKACYJNE", DekFontNaglowek, 2, Y + DekRamkaHeight, HorizontalAlignment.Left)

        DekDrawString(G, CStr(StartNumer) & ". Numer identyfikacji podatkowej", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 1) & ". Nazwisko", DanepodatnikaCol3, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 2) & ". Pierwsze imię", DekRamkaLeft, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 3) & ". Data urodzenia", DanepodatnikaCol3, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 4) & ". PESEL", DanepodatnikaCol4, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)

        DekDrawValue(G, StartNumer, DekRamkaLeft, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 1, DanepodatnikaCol3, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, DekRamkaLeft, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 3, DanepodatnikaCol3, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 4, DanepodatnikaCol4, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)

        Y = Y + 4 * DekRamkaHeight
        Dek_Adres(G, Y, StartNumer + 5, "C", Deklaracja)
    End Sub

    Protected Sub Dek_Danepodatnika5(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal Deklaracja As enDeklaracja)
        ' Rearranges the five identity fields: identifier, surname (at Col3) and first name (at
        ' Col5) on the first data row, then birth date and PESEL (at Col4) on the second. The
        ' address fields start at StartNumer + 5.
        Dim DanepodatnikaCol3 As Integer = DekRamkaHeight + Scale(60)
        Dim DanepodatnikaCol4 As Integer = DekRamkaHeight + Scale(85)
        Dim DanepodatnikaCol5 As Integer = DekRamkaHeight + Scale(120)

        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 4 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + (DekRamkaHeight * 2), PageWidth - DekRamkaLeft, DekRamkaHeight * 2)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, 4 * DekRamkaHeight)
        G.DrawLine(DekPen, 0, Y + DekRamkaHeight, PageWidth, Y + DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, PageWidth, Y + DekRamkaHeight * 3)

        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, DekRamkaLeft, Y + DekRamkaHeight * 4)
        G.DrawLine(DekPen, DanepodatnikaCol3, Y + DekRamkaHeight * 2, DanepodatnikaCol3, Y + DekRamkaHeight * 3)
        G.DrawLine(DekPen, DanepodatnikaCol5, Y + DekRamkaHeight * 2, DanepodatnikaCol5, Y + DekRamkaHeight * 3)

        G.DrawLine(DekPen, DanepodatnikaCol4, Y + DekRamkaHeight * 3, DanepodatnikaCol4, Y + DekRamkaHeight * 4)

        DekDrawString(G, "C. DANE PODATNIKA", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, "C.1. DANE IDENTYFIKACYJNE", DekFontNaglowek, 2, Y + DekRamkaHeight, HorizontalAlignment.Left)

        DekDrawString(G, CStr(StartNumer) & ". Numer identyfikacji podatkowej", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 1) & ". Nazwisko", DanepodatnikaCol3, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 2) & ". Pierwsze imię", DanepodatnikaCol5, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 3) & ". Data urodzenia", DekRamkaLeft, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 4) & ". PESEL", DanepodatnikaCol4, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)

        DekDrawValue(G, StartNumer, DekRamkaLeft, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 1, DanepodatnikaCol3, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, DanepodatnikaCol5, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 3, DekRamkaLeft, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 4, DanepodatnikaCol4, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)

        Y = Y + 4 * DekRamkaHeight
        Dek_Adres(G, Y, StartNumer + 5, "C", Deklaracja)
    End Sub

    'Dla PIT-4R 2 wersja
    Protected Sub Dek_Danepodatnika6(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal Deklaracja As enDeklaracja)
        ' Section C combining identity and address in one six-row frame with no subtitle. The
        ' identifier is on row 1, surname, first name and birth date on row 2, and the three
        ' address rows drawn by Dek_Adres2 fill rows 3 to 5 with fields from StartNumer + 4.
        Dim DanepodatnikaCol3 As Integer = DekRamkaLeft + Scale(70)
        Dim DanepodatnikaCol4 As Integer = DekRamkaLeft + Scale(140)

        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, 6 * DekRamkaHeight)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + DekRamkaHeight, PageWidth - DekRamkaLeft, DekRamkaHeight * 6)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, DekRamkaHeight * 6)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight, PageWidth, Y + DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 2, PageWidth, Y + DekRamkaHeight * 2)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 3, PageWidth, Y + DekRamkaHeight * 3)

        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight, DekRamkaLeft, Y + DekRamkaHeight * 6)
        G.DrawLine(DekPen, DanepodatnikaCol3, Y + DekRamkaHeight * 2, DanepodatnikaCol3, Y + DekRamkaHeight * 3)
        G.DrawLine(DekPen, DanepodatnikaCol4, Y + DekRamkaHeight * 2, DanepodatnikaCol4, Y + DekRamkaHeight * 3)


        DekDrawString(G, "C. DANE IDENTYFIKACYJNE I ADRES ZAMIESZKANIA PODATNIKA", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)

        Dim Nip As String = Parameters("P" & CStr(StartNumer), "").Replace("-", "").Replace(" ", "")
        Dim czyNip As Boolean = IIf(Nip.Length = 10, True, False)

        If czyNip = True Then
            DekDrawString(G, CStr(StartNumer) & ". identyfikator podatkowy NIP", DekRamkaLeft, Y + DekRamkaHeight * 1, HorizontalAlignment.Left)
        Else
            DekDrawString(G, CStr(StartNumer) & ". numer PESEL", DekRamkaLeft, Y + DekRamkaHeight * 1, HorizontalAlignment.Left)
        End If

        DekDrawString(G, CStr(StartNumer + 1) & ". Nazwisko", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 2) & ". Pierwsze imię", DanepodatnikaCol3, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 3) & ". Data urodzenia", DanepodatnikaCol4, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)

        DekDrawValue(G, StartNumer, DekRamkaLeft, Y + DekRamkaHeight * 1, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 1, DekRamkaLeft, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, DanepodatnikaCol3, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 3, DanepodatnikaCol4, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)

        ' Advances only three rows so that Dek_Adres2 draws into the remaining three rows of this
        ' frame; Dek_Adres2 then moves Y past the frame end.
        Y = Y + 3 * DekRamkaHeight
        Dek_Adres2(G, Y, StartNumer + 4, "C", Deklaracja)
    End Sub


    'Dla PIT-40 (2018 wersja)
    Protected Sub Dek_Danepodatnika7(ByVal G As Graphics, ByRef Y As Integer, ByVal StartNumer As Integer, ByVal StartNumerDesc As Integer, ByVal Deklaracja As enDeklaracja)
        ' Nine-row section C. Its rows hold the residence checkboxes (StartNumer), NIP or PESEL
        ' (StartNumer + 1), the foreign identification number (StartNumer + 2), the document type
        ' and issuing country (StartNumer + 3 and + 4), then surname, first name and birth date
        ' (StartNumer + 5 to + 7). Dek_Adres2 fills rows 6 to 8 from StartNumer + 8, and
        ' StartNumerDesc supplies the footnote numbers printed after some labels.
        Dim DanepodatnikaCol3 As Integer = DekRamkaLeft + Scale(70)
        Dim DanepodatnikaCol4 As Integer = DekRamkaLeft + Scale(90)
        Dim DanepodatnikaCol5 As Integer = DekRamkaLeft + Scale(140)

        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, DekRamkaHeight * 9)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + (DekRamkaHeight * 1), PageWidth - DekRamkaLeft, DekRamkaHeight * 9)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, DekRamkaHeight * 9)
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight, PageWidth, Y + DekRamkaHeight)
        ' Row separators for rows 2 to 8; Dek_Adres2 later draws its own lines over the address
        ' rows at the same heights.
        For i = 2 To 8
            G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * i, PageWidth, Y + DekRamkaHeight * i)
        Next
        G.DrawLine(DekPen, DekRamkaLeft, Y + DekRamkaHeight * 1, DekRamkaLeft, Y + DekRamkaHeight * 9)

        G.DrawLine(DekPen, DanepodatnikaCol4, Y + DekRamkaHeight * 4, DanepodatnikaCol4, Y + DekRamkaHeight * 5)
        G.DrawLine(DekPen, DanepodatnikaCol3, Y + DekRamkaHeight * 5, DanepodatnikaCol3, Y + DekRamkaHeight * 6)
        G.DrawLine(DekPen, DanepodatnikaCol5, Y + DekRamkaHeight * 5, DanepodatnikaCol5, Y + DekRamkaHeight * 6)

        DekDrawString(G, "C. DANE IDENTYFIKACYJNE I ADRES ZAMIESZKANIA PODATNIKA", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer) & ". Rodzaj obowiązku podatkowego", DekRamkaLeft, Y + DekRamkaHeight * 1, HorizontalAlignment.Left)

        Dim X1 As Integer = DekRamkaLeft + Scale(40)
        Dim X2 As Integer = DekRamkaLeft + Scale(100)
        Dim y0 As Integer = Y + (DekRamkaHeight * 1) + 12

        DekKwadrat(G, X1, y0, "1. nieograniczony obowiązek podatkowy (rezydent)")
        DekKwadrat(G, X2, y0, "2. ograniczony obowiązek podatkowy (nierezydent)")

        ' A field StartNumer value of "1" crosses the first box and "2" the second, both 12 px
        ' under the top of row 1.
        DekDrawValueKwadrat(G, StartNumer, New Integer() {X1, X2}, New Integer() {y0, y0})

        Dim Nip As String = Parameters("P" & CStr(StartNumer + 1), "").Replace("-", "").Replace(" ", "")
        Dim czyNip As Boolean = IIf(Nip.Length = 10, True, False)

        If czyNip = True Then
            DekDrawString(G, CStr(StartNumer + 1) & ". identyfikator podatkowy NIP", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        Else
            DekDrawString(G, CStr(StartNumer + 1) & ". numer PESEL", DekRamkaLeft, Y + DekRamkaHeight * 2, HorizontalAlignment.Left)
        End If
        ' StartNumerDesc marks the foreign-number label and StartNumerDesc + 1 is shared by the
        ' two document labels; a value of 5 prints "5)" and "6)".
        DekDrawString(G, CStr(StartNumer + 2) & ". zagraniczny numer identyfikacyjny podatnika " & CStr(StartNumerDesc) & ")", DekRamkaLeft, Y + DekRamkaHeight * 3, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 3) & ". Rodzaj numeru identyfikacyjnego (dokumentu stwierdzającego tożsamość) " & CStr(StartNumerDesc + 1) & ")", DekRamkaLeft, Y + DekRamkaHeight * 4, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 4) & ". Kraj wydania numeru identyfikacyjnego (dokumentu stwierdzającego tożsamość) " & CStr(StartNumerDesc + 1) & ")", DanepodatnikaCol4, Y + DekRamkaHeight * 4, HorizontalAlignment.Left)

        DekDrawString(G, CStr(StartNumer + 5) & ". Nazwisko", DekRamkaLeft, Y + DekRamkaHeight * 5, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 6) & ". Pierwsze imię", DanepodatnikaCol3, Y + DekRamkaHeight * 5, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 7) & ". Data urodzenia", DanepodatnikaCol5, Y + DekRamkaHeight * 5, HorizontalAlignment.Left)

        DekDrawValue(G, StartNumer + 1, DekRamkaLeft, Y + DekRamkaHeight * 2, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 2, DekRamkaLeft, Y + DekRamkaHeight * 3, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 3, DekRamkaLeft, Y + DekRamkaHeight * 4, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 4, DanepodatnikaCol4, Y + DekRamkaHeight * 4, ContentAlignment.TopLeft)

        DekDrawValue(G, StartNumer + 5, DekRamkaLeft, Y + DekRamkaHeight * 5, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 6, DanepodatnikaCol3, Y + DekRamkaHeight * 5, ContentAlignment.TopLeft)
        DekDrawValue(G, StartNumer + 7, DanepodatnikaCol5, Y + DekRamkaHeight * 5, ContentAlignment.TopLeft)

        ' Six rows are used above the address and Dek_Adres2 adds three more, so the section
        ' advances Y by nine rows in all.
        Y = Y + 6 * DekRamkaHeight
        Dek_Adres2(G, Y, StartNumer + 8, "C", Deklaracja)

    End Sub


    ''' <summary>
    ''' Draws the cost-of-income section: a title row and a grid of checkboxes for field StartNumer,
    ''' whose label cites field KosztyNumer. The block is 1 + iluwariantow rows tall, 3.5 rows for
    ''' PIT11 and 4 for PIT40; with DekRamkaHeight 30 that is 105 and 120 px.
    ''' </summary>
    Protected Sub Dek_InformacjaKoszty(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer, ByVal KosztyNumer As Integer, ByVal DeklaracjaType As enDeklaracja)
        ' A Decimal so that the 2.5-row PIT11 area can be expressed; form kinds other than PIT11
        ' and PIT40 keep this 2.5 default.
        Dim iluwariantow As Decimal = 2.5D

        Select Case DeklaracjaType
            Case enDeklaracja.PIT11
                iluwariantow = 2.5D
            Case enDeklaracja.PIT40
                iluwariantow = 3
        End Select

        ' Selects the newer option wording and the explanatory second title line: PIT11 from
        ' version 20 and PIT40 from version 19.
        Dim kolumnaDodatkowa As Boolean = False

        'Deklaracja PIT11 od 20 wersji
        'Deklaracja PIT40 od 19 wersji
        If (DeklaracjaType = enDeklaracja.PIT11 And DeklaracjaWersja >= 20) _
            Or (DeklaracjaType = enDeklaracja.PIT40 And DeklaracjaWersja >= 19) Then
            'Trzecia kolumna
            kolumnaDodatkowa = True
        End If


        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, (1 + iluwariantow) * DekRamkaHeight)
            ' The white area starts one row down and is iluwariantow rows tall, leaving only the
            ' title row shaded.
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + (1 * DekRamkaHeight), PageWidth - DekRamkaLeft, DekRamkaHeight * iluwariantow)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, (1 + iluwariantow) * DekRamkaHeight)
        G.DrawLine(DekPen, DekRamkaLeft, Y + (1 * DekRamkaHeight), PageWidth, Y + (1 * DekRamkaHeight))
        G.DrawLine(DekPen, DekRamkaLeft, Y + (1 * DekRamkaHeight), DekRamkaLeft, Y + DekRamkaHeight * (1 + iluwariantow))

        ' PIT11 from version 16 always gets the second title line at Y + 20; otherwise it appears
        ' only with kolumnaDodatkowa, which brings in PIT40 from version 19.
        If DeklaracjaType = enDeklaracja.PIT11 And DeklaracjaWersja >= 16 Then
            DekDrawString(G, Litera & ". INFORMACJA O KOSZTACH UZYSKANIA PRZYCHODU", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
            DrawString(G, "z tytułu stosunku służbowego, stosunku pracy, spółdzielczego stosunku pracy oraz pracy nakładczej", Fonts(enStandardFont.Tekst6), DekRamkaLeft, Y + 20, HorizontalAlignment.Left)

        Else
            'Deklaracja PIT11 od 20 wersji
            'Deklaracja PIT40 od 19 wersji
            If kolumnaDodatkowa = True Then
                DekDrawString(G, Litera & ". INFORMACJA O KOSZTACH UZYSKANIA PRZYCHODU", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
                DrawString(G, "z tytułu stosunku służbowego, stosunku pracy, spółdzielczego stosunku pracy oraz pracy nakładczej", Fonts(enStandardFont.Tekst6), DekRamkaLeft, Y + 20, HorizontalAlignment.Left)
            Else
                DekDrawString(G, Litera & ". INFORMACJA O KOSZTACH UZYSKANIA PRZYCHODU", DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)
            End If
        End If

        DekDrawString(G, CStr(StartNumer) & ". Koszty uzyskania przychodu wykazane w poz." & CStr(KosztyNumer) & ",zostały uwzględnione do wysokości przysługującej podatnikowi", DekRamkaLeft, Y + (DekRamkaHeight * 1), HorizontalAlignment.Left)

        ' Checkbox column origins and widths: PIT11 has two columns of Scale(75), PIT40 three of
        ' Scale(55). The first column starts at DekRamkaLeft + Scale(3); each later one starts at
        ' DekRamkaLeft plus the widths before it plus 27 px per earlier column. For any other kind
        ' the arrays stay 0 and the boxes are drawn at x 0.
        Dim kX As Integer, kXs() As Integer = New Integer(2) {}
        Dim kW As Integer, kWs() As Integer = New Integer(2) {}
        Select Case DeklaracjaType
            Case enDeklaracja.PIT11
                kWs(0) = Scale(75) : kWs(1) = Scale(75)
                kXs(0) = DekRamkaLeft + Scale(3) : kXs(1) = DekRamkaLeft + kWs(0) + 27
            Case enDeklaracja.PIT40
                kWs(0) = Scale(55) : kWs(1) = Scale(55) : kWs(2) = Scale(55)
                kXs(0) = DekRamkaLeft + Scale(3) : kXs(1) = DekRamkaLeft + kWs(0) + 27
                kXs(2) = DekRamkaLeft + kWs(0) + 27 + kWs(1) + 27
        End Select

        'Rysowanie krzyżyków i numerów (1-5)
        Dim kY1 As Integer = (Y + DekRamkaHeight + 20)
        ' The second checkbox row is 10 px under the top of the second data row (Y + 2 *
        ' DekRamkaHeight + 10), while the first row above is 20 px under the first data row's top.
        Dim kY2 As Integer = (Y + (3 * DekRamkaHeight) - DekRamkaHeight + 10)

        ' Four option captions whose wording follows kolumnaDodatkowa; option 5 exists only for
        ' PIT40 and is drawn directly below with its own caption.
        Dim Tekst(3) As String
        If kolumnaDodatkowa = True Then
            Tekst(0) = "1. z jednego stosunku pracy (stosunkow pokrewnych)"
            Tekst(1) = "2. z wiecej niz jednego stosunku pracy (stosunkow pokrewnych)"
            Tekst(2) = "3. z jednego stosunku pracy (stosunkow pokrewnych), podwyższone z związku z zamieszkiwaniem podatnika poza miejscowością, w której znajduje się zakład pracy"
            Tekst(3) = "4. z wiecej niz jednego stosunku pracy, podwyższone z związku z zamieszkiwaniem podatnika poza miejscowością, w której znajduje się zakład pracy"
        Else
            Tekst(0) = "1. od jednego zakładu pracy"
            Tekst(1) = "2. od więcej niż jednego zakładu pracy"
            Tekst(2) = "3. od jednego zakładu pracy, podwyższone z związku z zamieszkiwaniem podatnika poza miejscowością, w której znajduje się zakład pracy"
            Tekst(3) = "4. od więcej niż jednego zakładu pracy, podwyższone z związku z zamieszkiwaniem podatnika poza miejscowością, w której znajduje się zakład pracy"
        End If

        ' Options 1 and 2 go on the first row, 3 and 4 on the second; the wrap heights of one, two
        ' and three rows give the longer captions room to run down the section.
        DekKwadrat(G, kXs(0), kY1, Tekst(0), New Drawing.Size(kWs(0), DekRamkaHeight))
        DekKwadrat(G, kXs(0), kY2, Tekst(2), New Drawing.Size(kWs(0), DekRamkaHeight * 2))
        DekKwadrat(G, kXs(1), kY1, Tekst(1), New Drawing.Size(kWs(1), DekRamkaHeight))
        DekKwadrat(G, kXs(1), kY2, Tekst(3), New Drawing.Size(kWs(1), DekRamkaHeight * 3))
        If DeklaracjaType = enDeklaracja.PIT40 Then
            DekKwadrat(G, kXs(2), kY2, "5. na podstawie wydatków faktycznie poniesionych, udokumentowanych wyłącznie imiennymi biletami okresowymi", New Drawing.Size(kWs(2), DekRamkaHeight * 3))
        End If

        ' Xs and Ys map stored values to box corners in option order: "1" crosses (kXs(0), kY1),
        ' "2" (kXs(1), kY1), "3" (kXs(0), kY2), "4" (kXs(1), kY2), and the fifth entry holds the
        ' PIT40 box at (kXs(2), kY2).
        Dim Xs(4) As Integer
        Xs(0) = kXs(0)
        Xs(1) = kXs(1)
        Xs(2) = kXs(0)
        Xs(3) = kXs(1)
        Xs(4) = kXs(2)
        Dim Ys(4) As Integer
        Ys(0) = kY1
        Ys(1) = kY1
        Ys(2) = kY2
        Ys(3) = kY2
        Ys(4) = kY2

        ' A stored value of exactly 5 skips the cross step; any other value, a missing one
        ' included, goes through DekDrawValueKwadrat and its error handling.
        If Val(Parameters("P" & CStr(StartNumer), CStr(0))) <> 5 Then
            DekDrawValueKwadrat(G, StartNumer, Xs, Ys)
        End If

        ' The Decimal row count times the row height is converted to Integer on assignment,
        ' rounding halves to even: 3.5 rows of 31 px give 108.5, which becomes 108.
        Y = Y + ((1 + iluwariantow) * DekRamkaHeight)
    End Sub

    ''' <summary>
    ''' Draws the form-number and page box at the page bottom: "PIT-" plus Numer in bold, Wersja in
    ''' brackets in small type right after it, then the current page and "/" plus MaxPage. Even
    ''' pages put the box at the left edge and odd pages at the right, so page 1 of 2 shows 1/2 in
    ''' the right corner.
    ''' </summary>
    Protected Sub Dek_Numer(ByVal G As Graphics, ByVal Numer As String, ByVal Wersja As String)
        Dim NumerWidth As Integer = Scale(40)
        Dim StronaNwidth As Integer = Scale(10)
        Dim NumerHeight As Integer = Scale(7)
        ' The box top is one box height above PageHeight, so its bottom edge lies on the page
        ' bottom.
        Dim NumerY As Integer = PageHeight - NumerHeight
        Dim cols(2) As Integer
        If CurrentPage Mod 2 = 0 Then
            cols(0) = 0
        Else
            cols(0) = PageWidth - NumerWidth - StronaNwidth
        End If
        cols(1) = cols(0) + NumerWidth
        cols(2) = cols(1) + StronaNwidth

        G.DrawRectangle(DekPen, cols(0), NumerY, NumerWidth + StronaNwidth, NumerHeight)
        G.DrawLine(DekPen, cols(1), NumerY, cols(1), NumerY + NumerHeight)

        Dim S As String
        S = "PIT-" & Numer
        Dim w As Integer
        DrawString(G, S, DekFontNaglowekB, cols(0) + 10, NumerY + TOY, HorizontalAlignment.Left)
        ' The measured width of the bold text places the small version text right after it; the
        ' Single width is rounded into the Integer w.
        w = G.MeasureString(S, DekFontNaglowekB).Width
        DrawString(G, "(" & Wersja & ")", Fonts(enStandardFont.Tekst6), cols(0) + 10 + w, NumerY + 10, HorizontalAlignment.Left)
        ' CurrentPage becomes its digit text through implicit conversion, and its measured width
        ' places the "/" plus MaxPage suffix right after it.
        S = CurrentPage
        DrawString(G, S, DekFontNaglowek, cols(1) + 10, NumerY + TOY, HorizontalAlignment.Left)
        w = G.MeasureString(S, DekFontNaglowek).Width
        DrawString(G, "/" & CStr(MaxPage), Fonts(enStandardFont.Tekst6), cols(1) + 10 + w, NumerY + 10, HorizontalAlignment.Left)
    End Sub

    ''' <summary>
    ''' Draws the tax-office annotation block: a shaded 25 px title band, then a dark area whose top
    ''' ruled row holds the receiving officer's fields StartNumer and StartNumer + 1, split at B1.
    ''' The height is set to 100 px whatever Wysokosc is passed, and Y advances by that amount.
    ''' </summary>
    Protected Sub Dek_AdnotacjeUS(ByVal G As Graphics, ByRef Y As Integer, ByVal Wysokosc As Integer, ByVal Litera As String, ByVal StartNumer As Integer, ByVal DeklaracjaType As enDeklaracja)
        Wysokosc = 100
        Dim Bbot As Integer = 25
        Dim Btop As Integer = 75
        Dim B1 As Integer = DekRamkaHeight + Scale(80)

        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, Wysokosc)
            DekWypelnij(G, Me.ColorWypelnieniaCiemnego, DekRamkaLeft, Y + Bbot, PageWidth - DekRamkaLeft, Wysokosc - Bbot)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, Wysokosc)
        ' With height 100 and Btop 75, Y1 is Y + 25, so the field row starts exactly where the
        ' dark area begins and both labels sit at its top.
        Dim Y1 As Integer = Y + Wysokosc - Btop
        G.DrawLine(DekPen, DekRamkaLeft, Y1, PageWidth, Y1)
        G.DrawLine(DekPen, DekRamkaLeft, Y + Bbot, DekRamkaLeft, Y + Wysokosc)
        G.DrawLine(DekPen, B1, Y1, B1, Y + Wysokosc)

        ' PIT40 version 16 uses the shorter office title; every other case gets the full one.
        If DeklaracjaType = enDeklaracja.PIT40 And DeklaracjaWersja = 16 Then
            DekDrawString(G, Litera & ". ADNOTACJE URZĘDU", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
        Else
            DekDrawString(G, Litera & ". ADNOTACJE URZĘDU SKARBOWEGO", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
        End If

        DekDrawString(G, CStr(StartNumer + 0) & ". Identyfikator przyjmującego formularz", DekRamkaLeft, Y1, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 1) & ". Podpis przyjmującego formularz", B1, Y1, HorizontalAlignment.Left)
        Y = Y + Wysokosc
    End Sub

    ''' <summary>
    ''' Annotation block of caller-chosen height: a 25 px title band, a remarks area for field
    ''' StartNumer from Y + 25 down to 25 px above the bottom, and a final 25 px row for fields
    ''' StartNumer + 1 and + 2. With Wysokosc 120 the remarks area is 70 px tall.
    ''' </summary>
    Protected Sub Dek_AdnotacjeUS2(ByVal G As Graphics, ByRef Y As Integer, ByVal Wysokosc As Integer, ByVal Litera As String, ByVal StartNumer As Integer)
        Dim Bbot As Integer = 25
        Dim B1 As Integer = DekRamkaHeight + Scale(80)

        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, Wysokosc)
            DekWypelnij(G, Me.ColorWypelnieniaCiemnego, DekRamkaLeft, Y + Bbot, PageWidth - DekRamkaLeft, Wysokosc - Bbot)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, Wysokosc)
        G.DrawLine(DekPen, DekRamkaLeft, Y + Bbot, PageWidth, Y + Bbot)

        Dim Y1 As Integer = Y + Wysokosc - Bbot
        G.DrawLine(DekPen, DekRamkaLeft, Y1, PageWidth, Y1)
        G.DrawLine(DekPen, DekRamkaLeft, Y + Bbot, DekRamkaLeft, Y + Wysokosc)
        G.DrawLine(DekPen, B1, Y1, B1, Y + Wysokosc)

        DekDrawString(G, Litera & ". ADNOTACJE URZĘDU SKARBOWEGO", DekFontNaglowekB, 2, Y + 0, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer) & ". Uwagi urzędu skarbowego", DekRamkaLeft, Y + Bbot, HorizontalAlignment.Left)

        DekDrawString(G, CStr(StartNumer + 1) & ". Identyfikator przyjmującego formularz", DekRamkaLeft, Y1, HorizontalAlignment.Left)
        DekDrawString(G, CStr(StartNumer + 2) & ". Podpis przyjmującego formularz", B1, Y1, HorizontalAlignment.Left)

        Y = Y + Wysokosc
    End Sub

    ''' <summary>
    ''' Draws the signature section: a shaded area H0 tall for the title and statement, and a white
    ''' row H1 tall split at bh1 and, except for PIT2, at bh2. Form kind and version choose the
    ''' title, statement and labels, values are drawn only for the first one or two fields, and Y
    ''' advances by H0 + H1.
    ''' </summary>
    Protected Sub Dek_OswiadczeniePlatnika(ByVal G As Graphics, ByRef Y As Integer, ByVal Litera As String, ByVal StartNumer As Integer, ByVal DeklaracjaType As enDeklaracja)
        Dim H0, H1 As Integer, tytul, podtytul As String
        Dim bh1 As Integer = DekRamkaHeight + Scale(60)
        Dim bh2 As Integer = DekRamkaHeight + Scale(120)

        ' Heights are fractions of a row rounded to Integer on assignment: PIT2 uses 1.5 and 1.5
        ' rows, every other kind 1.7 and 2. With DekRamkaHeight 30 that gives H0 51 and H1 60, a
        ' 111 px block.
        Select Case DeklaracjaType
            Case enDeklaracja.PIT11 : H0 = DekRamkaHeight * 1.7 : H1 = DekRamkaHeight * 2
            Case enDeklaracja.PIT4, enDeklaracja.PIT40, enDeklaracja.PIT8AR, enDeklaracja.PIT4R
                H0 = DekRamkaHeight * 1.7 : H1 = DekRamkaHeight * 2
            Case enDeklaracja.PIT2 : H0 = DekRamkaHeight * 1.5 : H1 = DekRamkaHeight * 1.5
        End Select

        If Not WydrukBezWypelnien Then
            DekWypelnij(G, ColorWypelnieniaJasnego, 0, Y, PageWidth, H0 + H1)
            DekWypelnij(G, Color.White, DekRamkaLeft, Y + (H0), PageWidth - DekRamkaLeft, H1)
        End If

        G.DrawRectangle(DekPen, 0, Y, PageWidth, H0 + H1)
        G.DrawLine(DekPen, DekRamkaLeft, Y + (H0), PageWidth, Y + (H0))
        G.DrawLine(DekPen, DekRamkaLeft, Y + (H0), DekRamkaLeft, Y + H0 + H1)
        G.DrawLine(DekPen, bh1, Y + (H0), bh1, Y + H0 + H1)

        Select Case DeklaracjaType
            Case enDeklaracja.PIT2
            Case Else
                G.DrawLine(DekPen, bh2, Y + (H0), bh2, Y + H0 + H1)
        End Select

        ' The printed title is Litera plus tytul, so every tytul begins with ". "; this default
        ' remains for PIT11 versions outside 18 to 22 and is extended for PIT4 and PIT40.
        tytul = ". OŚWIADCZENIE PŁATNIKA LUB OSOBY "
        podtytul = ""
        Select Case DeklaracjaType
            Case enDeklaracja.PIT11
                Select Case DeklaracjaWersja
                    Case 18
                        'Deklaracja 2010.04
                        tytul = tytul & "ODPOWIEDZ. ZA OBLICZENIE I POBRANIE PODATKU"
                        podtytul = ""

                    Case 19
                        tytul = ". OŚWIADCZENIE I PODPIS PŁATNIKA LUB OSOBY WYZNACZONEJ DO OBLICZANIA"
                        podtytul = "  I POBRANIA PODATKU / PEŁNOMOCNIKA PŁATNIKA"

                    Case 20, 21, 22
                        tytul = ". PODPIS PŁATNIKA LUB OSOBY WYZNACZONEJ DO OBLICZANIA"
                        podtytul = "  I POBRANIA PODATKU / PEŁNOMOCNIKA PŁATNIKA"
                End Select

            ' PIT4 and PIT40 share one title; their second line depends on the version, and
            ' versions 18 and 19, like any unlisted version, get none.
            Case enDeklaracja.PIT4, enDeklaracja.PIT40
                tytul = tytul & "WYZNACZONEJ DO OBLICZANIA"

                Select Case DeklaracjaWersja
                    Case 15 : podtytul = "I POBRANIA PODATKU"
                    Case 16, 17, 20 'Deklaracja 2011.05, 2012.09, 2019.03
                        podtytul = "I POBRANIA PODATKU / PEŁNOMOCNIKA PŁATNIKA"
                    Case 18, 19 'Deklaracja 2013.08, 2017.02
                End Select

            Case enDeklaracja.PIT4R
                ' PIT4R versions 2 and 3 use the longer title with the statement wording, versions
                ' 4 and 5 the shorter signature title; other versions keep the default.
                Select Case DeklaracjaWersja
                    Case 2, 3
                        'Deklaracja 2012.06, 2012.07
                        tytul = ". OŚWIADCZENIE I PODPIS PŁATNIKA LUB OSOBY WYZNACZONEJ DO OBLICZANIA"
                        podtytul = "  I POBRANIA PODATKU / PEŁNOMOCNIKA PŁATNIKA"

                    Case 4, 5
                        'Deklaracja 2018.02, 2019.02
                        tytul = ". PODPIS PŁATNIKA LUB OSOBY WYZNACZONEJ DO OBLICZANIA"
                        podtytul = "  I POBRANIA PODATKU / PEŁNOMOCNIKA PŁATNIKA"
                End Select

            Case enDeklaracja.PIT8AR
                'Deklaracja PIT8AR 1.6 (7512_01)
                'Deklaracja PIT8AR 3.4 (7512_01)
                Select Case DeklaracjaWersja
                    ' PIT8AR follows the same pattern: versions 1 and 2 the longer title, 3 to 5
                    ' the shorter one.
                    Case 1, 2
                        'Deklaracja 2018.04, 2018.06
                        tytul = ". OŚWIADCZENIE I PODPIS PŁATNIKA LUB OSOBY WYZNACZONEJ DO OBLICZANIA"
                        podtytul = "  I POBRANIA PODATKU / PEŁNOMOCNIKA PŁATNIKA"

                    Case 3, 4, 5
                        'Deklaracja 2018.09, 2019.02, 2019.03
                        tytul = ". PODPIS PŁATNIKA LUB OSOBY WYZNACZONEJ DO OBLICZANIA"
                        podtytul = "  I POBRANIA PODATKU / PEŁNOMOCNIKA PŁATNIKA"
                End Select

            Case enDeklaracja.PIT2
                ' PIT2 titles shorten with each version, and the subtitle is always cleared
                ' afterwards.
                Select Case DeklaracjaWersja
                    Case 2
                        'Deklaracja 2012.04
                        tytul = ". OŚWIADCZENIE I PODPIS PODATNIKA"
                    Case 3
                        'Deklaracja 2014.09 - 2016.11 naglowek 
                        tytul = ". OŚWIADCZENIE I PODPIS"
                    Case 4
                        'Deklaracja od 2019.03, Podpis na pierwszej stronie
                        tytul = ". PODPIS"
                End Select

                podtytul = ""

        End Select

        ' The subtitle is printed only when set, 16 px below the title and indented to 25 px.
        DekDrawString(G, Litera & tytul, DekFontNaglowekB, 2, Y, HorizontalAlignment.Left)
        If podtytul <> "" Then
            DekDrawString(G, podtytul, DekFontNaglowekB, 25, Y + 16, HorizontalAlignment.Left)
        End If

        ' This second pass draws the statement, labels and values; PIT4 and PIT40 fall to Case
        ' Else and always get the statement and the long two-line signature label.
        Select Case DeklaracjaType
            Case enDeklaracja.PIT2
                Select Case DeklaracjaWersja
                    ' Only PIT2 versions 2 and 3 print the two-line statement, 25 and 15 px above
                    ' the field row; PIT2 then has a date field (StartNumer) with a value and a
                    ' signature cell left empty.
                    Case 2, 3
                        DrawString(G, "Oświadczam, że powyższe dane podałem(am) zgodnie ze stanem faktycznym oraz że są mi znane przepisy ustawy Kodeksu karnego", Fonts(enStandardFont.Tekst6), DekRamkaLeft, Y + H0 - 25, HorizontalAlignment.Left)
                        DrawString(G, "skarbowego o odpowiedzialności za podanie danych niezgodnych z rzeczywistością i przez to narażanie na uszczuplenie podatku", Fonts(enStandardFont.Tekst6), DekRamkaLeft, Y + H0 - 15, HorizontalAlignment.Left)
                End Select
                DekDrawString(G, CStr(StartNumer) & ". Data wypełnienia", DekRamkaLeft, Y + H0, HorizontalAlignment.Left)
                DekDrawString(G, CStr(StartNumer + 1) & ". Podpis", bh1, Y + H0, HorizontalAlignment.Left)
                DekDrawValue(G, StartNumer, DekRamkaLeft, Y + H0, ContentAlignment.TopLeft)

            Case enDeklaracja.PIT11
                Select Case DeklaracjaWersja
                    ' PIT11 versions 20 to 22 omit the statement; all other versions print it 10
                    ' px above the field row.
                    Case 20, 21, 22
                    Case Else
                        DrawString(G, "Oświadczam, że znane mi są przepisy Kodeksu karnego skarbowego o odpowiedzialności za uchybienie obowiązkom płatnika.", Fonts(enStandardFont.Tekst6), DekRamkaLeft, Y + H0 - 10, HorizontalAlignment.Left)
                End Select

                DekDrawString(G, CStr(StartNumer) & ". Imię", DekRamkaLeft, Y + H0, HorizontalAlignment.Left)
                DekDrawString(G, CStr(StartNumer + 1) & ". Nazwisko", bh1, Y + H0, HorizontalAlignment.Left)
                ' Third label by version: 18 gets the long two-line signature label, 19 to 22 the
                ' short one, and any other version none.
                Select Case DeklaracjaWersja
                    Case 18
                        DekDrawString(G, CStr(StartNumer + 2) & ". Podpis i pieczątka osoby odpowiedzialnej", bh2, Y + H0, HorizontalAlignment.Left)
                        DekDrawString(G, "za obliczenie i pobranie podatku", bh2 + 17, Y + H0 + 15, HorizontalAlignment.Left)

                    Case 19, 20, 21, 22
                        DekDrawString(G, CStr(StartNumer + 2) & ". Podpis i pieczątka", bh2, Y + H0, HorizontalAlignment.Left)
                End Select

                DekDrawValue(G, StartNumer, DekRamkaLeft, Y + H0, ContentAlignment.TopLeft)
                DekDrawValue(G, StartNumer + 1, bh1, Y + H0, ContentAlignment.TopLeft)


            Case enDeklaracja.PIT4R
                Select Case DeklaracjaWersja
                    Case 2, 3
                        DrawString(G, "Oświadczam, że znane mi są przepisy Kodeksu karnego skarbowego o odpowiedzialności za uchybienie obowiązkom płatnika.", Fonts(enStandardFont.Tekst6), DekRamkaLeft, Y + H0 - 10, HorizontalAlignment.Left)
                End Select

                DekDrawString(G, CStr(StartNumer) & ". Imię", DekRamkaLeft, Y + H0, HorizontalAlignment.Left)
                DekDrawString(G, CStr(StartNumer + 1) & ". Nazwisko", bh1, Y + H0, HorizontalAlignment.Left)
                ' Versions 2 and 3 get the long two-line signature label, 4 and 5 the short one,
                ' and other versions no third label.
                Select Case DeklaracjaWersja
                    Case 2, 3
                        DekDrawString(G, CStr(StartNumer + 2) & ". Podpis i pieczątka osoby odpowiedzialnej", bh2, Y + H0, HorizontalAlignment.Left)
                        DekDrawString(G, "za obliczenie i pobranie podatku", bh2 + 17, Y + H0 + 15, HorizontalAlignment.Left)
                    Case 4, 5
                        'Deklaracja PIT4R 6.6 (7518_01)
                        'Deklaracja PIT4R 7.2 (7518_01)
                        DekDrawString(G, CStr(StartNumer + 2) & ". Podpis i pieczątka", bh2, Y + H0, HorizontalAlignment.Left)

                End Select

                DekDrawValue(G, StartNumer, DekRamkaLeft, Y + H0, ContentAlignment.TopLeft)
                DekDrawValue(G, StartNumer + 1, bh1, Y + H0, ContentAlignment.TopLeft)

            Case enDeklaracja.PIT8AR
                Select Case DeklaracjaWersja
                    Case 1, 2
                        'Deklaracja 2018.04, 2018.06
                        'Deklaracja PIT8AR 7 1.6
                        'Deklaracja PIT8AR 7 3.4
                        DrawString(G, "Oświadczam, że znane mi są przepisy Kodeksu karnego skarbowego o odpowiedzialności za uchybienie obowiązkom płatnika.", Fonts(enStandardFont.Tekst6), DekRamkaLeft, Y + H0 - 10, HorizontalAlignment.Left)
                End Select

                DekDrawString(G, CStr(StartNumer) & ". Imię", DekRamkaLeft, Y + H0, HorizontalAlignment.Left)
                DekDrawString(G, CStr(StartNumer + 1) & ". Nazwisko", bh1, Y + H0, HorizontalAlignment.Left)

                ' Versions 1 and 2 get the long two-line label, 3 to 5 the short one.
                Select Case DeklaracjaWersja
                    Case 1, 2
                        DekDrawString(G, CStr(StartNumer + 2) & ". Podpis i pieczątka osoby odpowiedzialnej", bh2, Y + H0, HorizontalAlignment.Left)
                        DekDrawString(G, "za obliczenie i pobranie podatku", bh2 + 17, Y + H0 + 15, HorizontalAlignment.Left)
                    Case 3, 4, 5
                        DekDrawString(G, CStr(StartNumer + 2) & ". Podpis i pieczątka", bh2, Y + H0, HorizontalAlignment.Left)
                End Select

                DekDrawValue(G, StartNumer, DekRamkaLeft, Y + H0, ContentAlignment.TopLeft)
                DekDrawValue(G, StartNumer + 1, bh1, Y + H0, ContentAlignment.TopLeft)

            Case Else
                DrawString(G, "Oświadczam, że znane mi są przepisy Kodeksu karnego skarbowego o odpowiedzialności za uchybienie obowiązkom płatnika.", Fonts(enStandardFont.Tekst6), DekRamkaLeft, Y + H0 - 10, HorizontalAlignment.Left)
                DekDrawString(G, CStr(StartNumer) & ". Imię", DekRamkaLeft, Y + H0, HorizontalAlignment.Left)
                DekDrawString(G, CStr(StartNumer + 1) & ". Nazwisko", bh1, Y + H0, HorizontalAlignment.Left)
                DekDrawString(G, CStr(StartNumer + 2) & ". Podpis i pieczątka osoby odpowiedzialnej", bh2, Y + H0, HorizontalAlignment.Left)
                DekDrawString(G, "za obliczenie i pobranie podatku", bh2 + 17, Y + H0 + 15, HorizontalAlignment.Left)

                DekDrawValue(G, StartNumer, DekRamkaLeft, Y + H0, ContentAlignment.TopLeft)
                DekDrawValue(G, StartNumer + 1, bh1, Y + H0, ContentAlignment.TopLeft)

        End Select

        Y = Y + H0 + H1
    End Sub


    'Firmy zagraniczne
    Protected Sub CorrectKrajZagraniczny(ByVal NumerPola As Integer)
        ' Replaces the value of field "P" plus NumerPola in Parameters with the text the XML
        ' dictionary's GetName returns for "krajsymbol" and the stored value. Drawing reads fields
        ' from Parameters, so this must run before the page showing the field is drawn; a second
        ' call would look up the already replaced text.
        Dim KD As New Lanlerix.Common.Xml.Dictionary("Kadrydictionaryzus.xml")
        Dim S, Key As String
        Key = "P" & NumerPola
        S = Parameters(Key, "")
        ' The key is removed before Add so the looked-up text takes the old entry's place.
        Parameters().Remove(Key)
        Parameters().Add(Key, KD.GetName("krajsymbol", S))
    End Sub

End Class
