' Prints a landscape sickness-benefit card for one employee and one year. Init reads the pracid
' and rok parameters and loads the rows from Logic.Place.KartaZasilkowa. PageInit then lays out
' sixteen columns with their formats and alignments. PrintStartPage reuses that layout to draw a
' five-row grouped table header, and PrintTitle draws the employee block from a cPracownik loaded
' with the same id. The section heights set in the constructor must match the rows these overrides
' draw.
Imports Lanlerix.Kadry.Logic.Kadry
Public Class prKartaZasilkowa
    Inherits prReportBase

    ''' <summary>
    ''' Year and employee id come from the report parameters in Init. PrintTitle reuses the id, so
    ''' Init has to run before the title is printed.
    ''' </summary>
    Dim _rok As Integer
    Dim _pracID As Long

    Sub New()
        priv_Print.DefaultPageSettings.Landscape = True
        DocumentName = "Karta zasiłkowa"
        ReportHeaderFont = New Font("Times New Roman CE", 7, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 7, FontStyle.Regular)
        StandardFont = New Font("VERDANA", 10, FontStyle.Regular)
        Reportww = 18
        ' The title section is 155 high, the same height as the outer rectangle PrintTitle draws
        ' around it.
        Me(enSections.Title) = 155
        ' Five header rows at Reportww 18 give 90, which fits the rows PrintStartPage draws at
        ' offsets 0, 18, 36, 54 and 72.
        Me(enSections.StartPage) = 5 * Me.Reportww
        Me(enSections.Detail) = Me.Reportww
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        _rok = Parameters("rok", "")
        _pracID = Parameters("pracid", "")

        Dim bLogic As New Logic.Place
        ' The rows for this employee and year become ReportData, fetched once each time Init runs.
        ReportData = bLogic.KartaZasilkowa(_pracID, _rok)
    End Sub

    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        ' Entry i is the left edge of column i and entry 16 is the right edge of the last column,
        ' so sixteen columns need 17 edges but only 16 formats and alignments.
        Dim TmpCols(16) As Integer
        Dim TmpFmts(15) As Print.enFmt
        Dim TmpAlign(15) As ContentAlignment

        TmpCols(0) = 0
        TmpCols(1) = 65
        TmpFmts(0) = Print.enFmt.enString
        TmpAlign(0) = ContentAlignment.MiddleCenter
        ' Each pass sets the right edge of column cyk-1 and that column's format. The edges trace
        ' as 0, 65, 130, 165, 230, 295, 330, then step by 60 up to 630 and by 65 up to 890. This
        ' makes the Nr poz. and Dni columns 35 wide and the five money columns 60.
        For cyk As Integer = 2 To 15
            Select Case cyk
                Case 3, 6
                    TmpCols(cyk) = TmpCols(cyk - 1) + 35
                Case 7, 8, 9, 10, 11
                    TmpCols(cyk) = TmpCols(cyk - 1) + 60
                Case 16
                    TmpCols(cyk) = TmpCols(cyk - 1) + 120
                Case Else
                    TmpCols(cyk) = TmpCols(cyk - 1) + 65
            End Select
            Select Case cyk
                ' Columns 1, 3 and 4 hold the list date and the from and to dates of incapacity.
                Case 2, 4, 5
                    TmpFmts(cyk - 1) = Print.enFmt.enDate
                    TmpAlign(cyk - 1) = ContentAlignment.MiddleCenter
                ' Columns 6 to 10 are the amounts headed zł,gr and za podatek, printed as decimals
                ' aligned right.
                Case 7, 8, 9, 10, 11
                    TmpFmts(cyk - 1) = Print.enFmt.enDecimal
                    TmpAlign(cyk - 1) = ContentAlignment.BottomRight
                Case 15
                    TmpFmts(cyk - 1) = Print.enFmt.enString
                    TmpAlign(cyk - 1) = ContentAlignment.BottomRight
                Case Else
                    TmpFmts(cyk - 1) = Print.enFmt.enString
                    TmpAlign(cyk - 1) = ContentAlignment.MiddleCenter
            End Select
        Next
        ' The last column stretches to the page width, whatever the fixed widths before it add up
        ' to.
        TmpCols(16) = PageWidth
        TmpFmts(15) = Print.enFmt.enString
        TmpAlign(15) = ContentAlignment.MiddleCenter
        ReportColsWidth = TmpCols
        ReportFmt = TmpFmts
        ReportAlignment = TmpAlign
    End Sub

    ''' <summary>
    ''' Draws the framed title: one box around the whole section, a smaller box at the upper right
    ''' for the termination date, and the employee's name, birth date, PESEL, NIP, address and hire
    ''' date.
    ''' </summary>
    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        Dim Prac As New cPracownik(_pracID)


        Dim YY As Integer = 0
        g.DrawRectangle(Pens.DarkBlue, 0, 0, PageWidth, Me(enSections.Title))
        YY = 5
        g.DrawRectangle(Pens.DarkBlue, 690, 0, PageWidth - 690, 50)
        ' The runs of dots leave blank lines to be filled in by hand on the printed card.
        DrawString(g, "Ostatni stosunek pracy rozwiązany dnia " & StrDup(12, "."), Fonts(Print.enStandardFont.Tekst8), 700, YY, HorizontalAlignment.Left)
        DrawString(g, StrDup(68, "."), Fonts(Print.enStandardFont.Tekst8), 700, YY, HorizontalAlignment.Left)
        YY = 5
        DrawString(g, "KARTA ZASIŁKOWA", Fonts(Print.enStandardFont.TekstPismaBold), 20, YY, HorizontalAlignment.Left)
        YY = YY + 5
        ' Chr(9) is a tab that separates the paired fields on one line.
        DrawString(g, Prac.Name & Chr(9) & "Ur." & Prac.DataUrodzenia, Fonts(Print.enStandardFont.TekstPismaBold), 20, YY, HorizontalAlignment.Left)
        DrawString(g, "PESEL: " & Prac.PESEL & Chr(9) & "NIP: " & Prac.NIP, 20, YY, HorizontalAlignment.Left)
        DrawString(g, "Zam. " & Prac.Adres, 20, YY, HorizontalAlignment.Left)
        DrawString(g, "Zatrudniony od: " & Prac.DataZatrudnienia & Chr(9) & "Zwolniony z dn.:", 20, YY, HorizontalAlignment.Left)
        YY = YY + 5
        DrawString(g, "Uwagi: " & StrDup(150, "."), 20, YY, HorizontalAlignment.Left)
        DrawString(g, StrDup(160, "."), 20, YY, HorizontalAlignment.Left)
    End Sub

    ''' <summary>
    ''' The first two header rows use a coarser edge list so that eleven captions can span groups of
    ''' columns. The last three rows use the full sixteen-column layout from PageInit.
    ''' </summary>
    Protected Overrides Sub PrintStartPage(ByVal g As System.Drawing.Graphics)
        'Header

        Dim YY As Integer
        ReportHeaders1 = New String() {"Lista wypłat", "Okres niezdolności", "Dzienny", "Zasiłek", "Przypis", "Kwota", "Zasiłek", "Rodzaj", "Nr stat.", "Zarobek przyjęty do", "Z okresu"}
        ' Twelve edges serve eleven captions. Lista wypłat spans 0 to 165 over columns 0 to 2,
        ' Okres niezdolności spans 165 to 330 over columns 3 to 5, and Zarobek przyjęty do spans
        ' 760 to 890 over columns 13 and 14.
        ReportHeadersWidth = New Integer() {0, ReportColsWidth(3), ReportColsWidth(6), ReportColsWidth(7), ReportColsWidth(8), ReportColsWidth(9), ReportColsWidth(10), ReportColsWidth(11), ReportColsWidth(12), ReportColsWidth(13), ReportColsWidth(15), ReportColsWidth(16)}
        FillTableRow(g, ReportFillBrushes, ReportPen, ReportHeadersWidth, YY, Reportww, False, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, ReportHeaders1, ReportHeadersWidth, ReportHeaders1Alignment, YY, Reportww)
        YY += Reportww
        ReportHeaders1 = New String() {"", "do pracy", "zasiłek", "(brutto)", "podatku", "potrąconej", "(netto)", "i procent", "choroby", "obliczenia zasiłku", "zasiłkowego"}
        ReportHeadersWidth = New Integer() {0, ReportColsWidth(3), ReportColsWidth(6), ReportColsWidth(7), ReportColsWidth(8), ReportColsWidth(9), ReportColsWidth(10), ReportColsWidth(11), ReportColsWidth(12), ReportColsWidth(13), ReportColsWidth(15), ReportColsWidth(16)}
        FillTableRow(g, ReportFillBrushes, ReportPen, ReportHeadersWidth, YY, Reportww, False, False)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, ReportHeaders1, ReportHeadersWidth, ReportHeaders1Alignment, YY, Reportww)
        YY += Reportww

        ReportHeaders1 = New String() {"Nr", "data", "Nr", "Od", "Do", "Dni", "zł,gr", "zł,gr", "zł,gr", "zaliczki", "zł,gr", "zasiłku", "", "za", "przeciętnie", "wypłac."}
        FillTableRow(g, ReportFillBrushes, ReportPen, ReportColsWidth, YY, Reportww, False, False)
        ' These rules close off the grouped cells above, and only under the groups that split into
        ' several columns: edges 0 to 330, then 760 to 890.
        g.DrawLine(Pens.Black, ReportColsWidth(0), YY, ReportColsWidth(6), YY)
        g.DrawLine(Pens.Black, ReportColsWidth(13), YY, ReportColsWidth(15), YY)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, ReportHeaders1, ReportColsWidth, ReportHeaders1Alignment, YY, Reportww)
        YY += Reportww
        ReportHeaders1 = New String() {"", "", "poz.", "", "", "", "", "", "", "za podatek", "", "", "", "miesiące", "", "za dni"}
        FillTableRow(g, ReportFillBrushes, ReportPen, ReportColsWidth, YY, Reportww, False, False)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, ReportHeaders1, ReportColsWidth, ReportHeaders1Alignment, YY, Reportww)
        YY += Reportww
        ' The last header row numbers the sixteen columns 1 to 16.
        ReportHeaders1 = New String() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16"}
        FillTableRow(g, ReportFillBrushes, ReportPen, ReportColsWidth, YY, Reportww, False, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, ReportHeaders1, ReportColsWidth, ReportHeaders1Alignment, YY, Reportww)
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"pracid", "rok"}
    End Function
End Class
