' Prints a landscape statement of reduced health-insurance contributions: a payer block, then one
' bordered block per employee, then a totals row with signature space. Init reads the month, year
' and branch parameters and loads ReportData from Logic.NFZ. PageInit builds the shared column
' boundaries that every drawing routine indexes. PrintDetail runs once per data row and adds that
' row's two amounts into sum, which PrintSummary prints, so sum must be zeroed before each pass,
' as Init and BeginPrint both do.
Imports Lanlerix.Common

Public Class prNFZ
    Inherits prReportBase
#Region " Zmienne "
    ''' <summary>
    ''' Filled from text parameters in Init by implicit conversion to Integer, and printed again in
    ''' the period cells of the payer block.
    ''' </summary>
    Dim _mies As Integer
    Dim _rok As Integer
    Dim _NFZ As String
#End Region
#Region " Konstruktory "
    ''' <summary>
    ''' Section heights follow from the row height of 18: Title 50 + 18*7 = 176, enough for the
    ''' payer block that ends at y = 161; Detail 18*4 = 72, the exact height of one employee block;
    ''' Summary 18 + 60 = 78, one totals row plus the signature gap.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        priv_Print.DefaultPageSettings.Landscape = True
        DocumentName = "Zestawienie składek"
        ReportHeaderFont = New Font("Times New Roman CE", 7, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 7, FontStyle.Regular)
        Reportww = 18
        Me(Lanlerix.Kadry.Wydruki.Print.enSections.Title) = 50 + (Reportww * 7)
        Me(Lanlerix.Kadry.Wydruki.Print.enSections.StartPage) = 0
        Me(Lanlerix.Kadry.Wydruki.Print.enSections.Detail) = Reportww * 4
        Me(Lanlerix.Kadry.Wydruki.Print.enSections.Summary) = Reportww + 60
    End Sub
#End Region
#Region " Podstawowe metody "
    ''' <summary>
    ''' Running totals for the whole report: index 0 adds the calculated contribution (data column
    ''' 1), index 1 the collected contribution (data column 2).
    ''' </summary>
    Dim sum(1) As Decimal
    ''' <summary>
    ''' Returns False for this report.
    ''' </summary>
    Protected Overrides ReadOnly Property WydrukBezRamek() As Boolean
        Get
            WydrukBezRamek = False
        End Get
    End Property
    ''' <summary>
    ''' The base Init runs first. The ten-entry alignment arrays match the ten columns set up in
    ''' PageInit.
    ''' </summary>
    Public Overrides Sub Init()
        MyBase.Init()
        _mies = Parameters("miesiac", "")
        _rok = Parameters("rok", "")
        _NFZ = Parameters("nfz", "")
        ReportTitles = New String() {"ZESTAWIENIE OBNIŻONYCH SKŁADEK NA UBEZEPIECZENIE ZDROWOTNE"}
        ReportHeaders1Alignment = New System.Drawing.ContentAlignment() {ContentAlignment.MiddleCenter, _
                                   ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, _
                                   ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, _
                                   ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}
        ReportAlignment = New System.Drawing.ContentAlignment() {ContentAlignment.TopLeft, ContentAlignment.TopLeft, _
                          ContentAlignment.TopLeft, ContentAlignment.TopLeft, ContentAlignment.TopLeft, ContentAlignment.TopLeft, _
                          ContentAlignment.TopLeft, ContentAlignment.TopLeft, ContentAlignment.TopLeft, ContentAlignment.TopLeft}
        Dim nfz As New Lanlerix.Kadry.Logic.NFZ
        ' Each returned row must hold a numeric employee id in column 0 and the two decimal
        ' amounts in columns 1 and 2, because DrawPracownik reads them by position.
        ReportData = nfz.ZestawienieSkladekZdrowotnych("", _rok, _mies)
        sum(0) = 0
        sum(1) = 0
    End Sub
    ''' <summary>
    ''' Zeroed again here so that printing after a preview, or printing twice, does not add the same
    ''' rows into the totals a second time.
    ''' </summary>
    Protected Overrides Sub BeginPrint(ByRef e As System.Drawing.Printing.PrintEventArgs)
        MyBase.BeginPrint(e)
        sum(0) = 0
        sum(1) = 0
    End Sub
    ''' <summary>
    ''' Entries are cumulative x positions, not widths: 0, 20, 160, 300, 350, 500, 550, 600, 680,
    ''' 860, and the last is the page width. A cell spans between two neighbouring entries given in
    ''' a width array, so a width array of n+1 entries draws n cells.
    ''' </summary>
    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        ReDim ReportColsWidth(10)
        '#0#20#140#140#50#150#50#50#80#180#
        ReportColsWidth(0) = 0
        ReportColsWidth(1) = ReportColsWidth(0) + 20
        ReportColsWidth(2) = ReportColsWidth(1) + 140
        ReportColsWidth(3) = ReportColsWidth(2) + 140
        ReportColsWidth(4) = ReportColsWidth(3) + 50
        ReportColsWidth(5) = ReportColsWidth(4) + 150
        ReportColsWidth(6) = ReportColsWidth(5) + 50
        ReportColsWidth(7) = ReportColsWidth(6) + 50
        ReportColsWidth(8) = ReportColsWidth(7) + 80
        ReportColsWidth(9) = ReportColsWidth(8) + 180
        ReportColsWidth(10) = PageWidth
    End Sub
    ''' <summary>
    ''' Draws the title between two blue rules at y = 0 and y = 25, then starts the payer block 5
    ''' points below.
    ''' </summary>
    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        Dim posY As Integer
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, ReportTitles, 2)
        g.DrawLine(Pens.DarkBlue, 0, 25, PageWidth, 25)

        posY = 30
        DrawFirma(g, posY)
    End Sub
    ''' <summary>
    ''' Each detail is drawn from y = 0 of its own section, so the block's layout is relative.
    ''' </summary>
    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        DrawPracownik(g, 0)
    End Sub
    ''' <summary>
    ''' PosY starts at -1, so the totals row lines up with the top edge of the section. The
    ''' "Sporządził" text sits at y = 9 to the left of it.
    ''' </summary>
    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        Dim PosY As Integer = -1
        DrawString(g, "Sporządził: " + Parameters("sporzadzajacy", ""), Fonts(Print.enStandardFont.Tekst10), 10, PosY + 10, HorizontalAlignment.Left)

        ' The boundaries col5–col8 and col8–col9 are the same cells as "Składka obliczona" and
        ' "Składka pobrana" in each employee block, so each total falls under its own column.
        Dim width() As Integer = {ReportColsWidth(5), ReportColsWidth(8), ReportColsWidth(9)}
        Dim Data() As String = {Formating.FormatToDecimal(sum(0)), Formating.FormatToDecimal(sum(1))}

        DrawTableRow(g, Pens.Black, width, PosY, Reportww, True, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportFont, Data, width, ReportAlignment, PosY, Reportww)
        ' Leaves 60 points below the totals for the signature box, which starts at column 8.
        PosY = PosY + 60
        Podpisy(g, "Podpis i pieczęć", PosY, ReportColsWidth(8), 50)
    End Sub
#End Region
#Region " Rysowanie nagłówków i stopki "
    ''' <summary>
    ''' Y is passed by value, so the caller's position does not change. Tracing from 30: seven rows
    ''' of 18 plus a 5-point gap end at y = 161, which stays within the title height of 176.
    ''' </summary>
    Private Sub DrawFirma(ByVal g As System.Drawing.Graphics, ByVal Y As Integer)
        Dim width() As Integer
        Dim Data() As String
        Dim rect As Rectangle

        width = New Integer() {ReportColsWidth(0), ReportColsWidth(3), ReportColsWidth(10)}
        Data = New String() {"Nazwa płatnika", "Adres płatnika"}

        ' The first header row has two cells: the name spans columns 0–3 and the address spans
        ' column 3 to the page edge.
        FillTableRow(g, ReportFillBrushes, ReportPen, width, Y, Reportww, False, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, Data, width, ReportHeaders1Alignment, Y, Reportww)
        Y = Y + Reportww

        ' The address header skips column 4, so "Ulica" is 200 wide (300 to 500). The empty first
        ' cell sits above the name area.
        width = New Integer() {ReportColsWidth(0), ReportColsWidth(3), ReportColsWidth(5), ReportColsWidth(6), _
                               ReportColsWidth(7), ReportColsWidth(8), ReportColsWidth(9), ReportColsWidth(10)}
        Data = New String() {"", "Ulica", "Nr domu", "Nr lokalu", "Kod poczt.", "Miejscowość", "Gmina/Dzielnica"}
        FillTableRow(g, ReportFillBrushes, ReportPen, width, Y, Reportww, False, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, Data, width, ReportHeaders1Alignment, Y, Reportww)
        Y = Y + Reportww

        Dim firma As New Lanlerix.Kadry.Logic.Firma(False)
        Data = New String() {"", firma.Ulica, firma.NrDomu, firma.NrLokalu, firma.Kod, firma.Miasto, firma.GminaKOD}
        ' The value row is bordered at double height (36). The single-line values sit in its top
        ' half, and the payer name is wrapped across both lines in the rectangle of columns 0–3.
        DrawTableRow(g, Pens.Black, width, Y, Reportww * 2, False, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportFont, Data, width, ReportAlignment, Y, Reportww)
        rect = New Rectangle(width(0), Y, width(1) - width(0), Reportww * 2)
        DrawStringWrap(g, firma.Nazwa, ReportFont, Brushes.Black, rect, 2, -1)

        ' The second line adds only the district, in the last cell. The other cells stay blank
        ' inside the double-height border.
        Y = Y + Reportww
        Data = New String() {"", "", "", "", "", "", firma.GminaDzielnica}
        DrawTableRowText(g, ReportDrawBrushes, ReportFont, Data, width, ReportAlignment, Y, Reportww)

        Y = Y + Reportww
        width = New Integer() {ReportColsWidth(0), ReportColsWidth(2), ReportColsWidth(3), ReportColsWidth(5), _
                               ReportColsWidth(8), ReportColsWidth(9), ReportColsWidth(10)}
        Data = New String() {"NIP płatnika", "REGON płatnika", "Oddział NFZ", "Telefon os. sporządz.", _
                             "Okres zestawienia: rok", "Okres zest.: miesiąc"}

        FillTableRow(g, ReportFillBrushes, ReportPen, width, Y, Reportww, False, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, Data, width, ReportHeaders1Alignment, Y, Reportww)
        Y = Y + Reportww

        ' The branch cell prints the "nfz" parameter text as given, not the converted field. Year
        ' and month appear as the numbers parsed in Init.
        Data = New String() {firma.Nip, firma.Regon, Parameters("nfz", ""), Parameters("telefon", ""), _rok, _mies}
        DrawTableRow(g, Pens.Black, width, Y, Reportww, True, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportFont, Data, width, ReportAlignment, Y, Reportww)
        Y = Y + Reportww
        Y = Y + 5
        DrawString(g, "Dane pracowników", 0, Y, HorizontalAlignment.Left)
        Y = Y + Reportww
    End Sub
    ''' <summary>
    ''' Lays out one 72-point block: a header row at 0–18, a double-height address row at 18–54, and
    ''' an identity header at 36–54 that shares the address row's second line in the middle columns.
    ''' The value row is at 54–72. A shaded Lp cell runs from 18 to 72 and holds the ordinal.
    ''' </summary>
    Private Sub DrawPracownik(ByVal g As System.Drawing.Graphics, ByVal Y As Integer)
        Dim firma As Lanlerix.Kadry.Logic.Firma
        Dim pracownik As Lanlerix.Kadry.Logic.Kadry.cPracownik
        Dim width() As Integer
        Dim Data() As String
        Dim idk As Long
        Dim platne As Decimal
        Dim p_do_zus As Decimal

        ' CurrentDetail is the index of the row being printed. The base class is expected to
        ' advance it between calls.
        With ReportData.Rows(CurrentDetail)
            idk = CType(.Item(0), Long)
            platne = CType(.Item(1), Decimal)
            p_do_zus = CType(.Item(2), Decimal)
        End With
        ' Totals add up as each block is drawn, so they are only complete once the last detail has
        ' printed.
        sum(0) = sum(0) + platne
        sum(1) = sum(1) + p_do_zus

        pracownik = New Lanlerix.Kadry.Logic.Kadry.cPracownik(idk)

        ' Column 4 is left out here, so the street cell runs from 300 to 500, as in the payer
        ' block.
        width = New Integer() {ReportColsWidth(0), ReportColsWidth(1), ReportColsWidth(2), ReportColsWidth(3), _
                                            ReportColsWidth(5), ReportColsWidth(6), ReportColsWidth(7), ReportColsWidth(8), _
                                           ReportColsWidth(9), ReportColsWidth(10)}
        Data = New String() {"Lp", "Imię", "Nazwisko", "Ulica", "Nr domu", "Nr lokalu", "Kod poczt.", "Miejsowość", "Gmina/Dzielnica"}

        FillTableRow(g, ReportFillBrushes, ReportPen, width, Y, Reportww, False, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, Data, width, ReportHeaders1Alignment, Y, Reportww)
        Y = Y + Reportww

        firma = New Lanlerix.Kadry.Logic.Firma(False)
        Data = New String() {"", pracownik.Imie, pracownik.Nazwisko, pracownik.Ulica, _
                                pracownik.NumerDomu, pracownik.NumerLokalu, pracownik.Kod, pracownik.Miasto, pracownik.GminaKod}
        DrawTableRow(g, Pens.Black, width, Y, Reportww * 2, False, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportFont, Data, width, ReportAlignment, Y, Reportww)
        Y = Y + Reportww

        Data = New String() {"", "", "", "", "", "", "", "", pracownik.GminaDzielnica}
        DrawTableRowText(g, ReportDrawBrushes, ReportFont, Data, width, ReportAlignment, Y, Reportww)

        width = New Integer() {ReportColsWidth(0), ReportColsWidth(1)}
        ' Shades the 20-point Lp cell from 18 down to 72, one row above Y and two below. This
        ' covers the address rows and both identity rows.
        FillTableRow(g, ReportFillBrushes, ReportPen, width, Y - Reportww, Reportww * 3, False, True)
        ' Closes the right edge of the last cell between 54 and 72, where the identity value row
        ' is bordered only up to column 9.
        g.DrawLine(Pens.Black, ReportColsWidth(10), Y + Reportww * 1, ReportColsWidth(10), Y + Reportww * 2)
        
        width = New Integer() {ReportColsWidth(1), ReportColsWidth(2), ReportColsWidth(3), ReportColsWidth(4), _
                                              ReportColsWidth(5), ReportColsWidth(8), ReportColsWidth(9)}

        ' Shades the identity header from column 1 to column 9. The last cell, 860 to the page
        ' edge, keeps the district text drawn on this same line.
        FillTableRow(g, ReportFillBrushes, ReportPen, width, Y, Reportww, False, True)


        width = New Integer() {ReportColsWidth(0), ReportColsWidth(1), ReportColsWidth(2), ReportColsWidth(3), _
                                              ReportColsWidth(4), ReportColsWidth(5), ReportColsWidth(8), ReportColsWidth(9), _
                                             ReportColsWidth(10)}

        ' The first entry is the 1-based ordinal, drawn in the Lp cell: for CurrentDetail 0 it
        ' prints 1.
        Data = New String() {CurrentDetail + 1, "PESEL", "NIP", "Dok", "Seria i nr dok.", _
                                "Składka obliczona", "Składka pobrana", ""}

        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, Data, width, ReportHeaders1Alignment, Y, Reportww)
        Y = Y + Reportww

        width = New Integer() {ReportColsWidth(1), ReportColsWidth(2), ReportColsWidth(3), ReportColsWidth(4), _
                                              ReportColsWidth(5), ReportColsWidth(8), ReportColsWidth(9)}
        DrawTableRow(g, Pens.Black, width, Y, Reportww, True, True)

        width = New Integer() {ReportColsWidth(0), ReportColsWidth(1), ReportColsWidth(2), ReportColsWidth(3), _
                                                      ReportColsWidth(4), ReportColsWidth(5), ReportColsWidth(8), ReportColsWidth(9), _
                                                      ReportColsWidth(10)}
        ' Document type maps by position: DokRodzaj 0 gives an empty cell, 1 gives "D", and 2
        ' gives "P".
        Data = New String() {"", pracownik.PESEL, pracownik.NIP, _
                                Choose(CDbl(pracownik.DokRodzaj + 1), "", "D", "P"), pracownik.DokNumer, _
                                Formating.FormatToDecimal(platne), Formating.FormatToDecimal(p_do_zus), ""}
        DrawTableRowText(g, ReportDrawBrushes, ReportFont, Data, width, ReportAlignment, Y, Reportww)
        Y = Y + Reportww
    End Sub
#End Region
#Region " Wymagane parametry "
    ''' <summary>
    ''' Lists the parameters this report reads: the month, year and branch in Init, the phone number
    ''' in DrawFirma and the preparer in PrintSummary.
    ''' </summary>
    Public Overrides Function RequiredParameters() As String()
        Dim p() As String = {"miesiac", "rok", "nfz", "telefon", "sporzadzajacy"}
        RequiredParameters = p
    End Function
#End Region
    ''' <summary>
    ''' The header and footer overrides draw nothing, so pages carry no running header or footer
    ''' beyond the title section.
    ''' </summary>
    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        'DO NOTHING
    End Sub
    Protected Overrides Sub PrintFooter(ByVal g As System.Drawing.Graphics)
        'DO NOTHING
    End Sub
End Class
