' Prints a yearly working-time record card in landscape with 7-point fonts and 18-unit rows, for
' the employee given in pracid and the year given in rok. Init chooses the page plan from Typ.
' Every type prints the hours and absence summary on page 1, and Detale adds a month-by-day grid
' above it. Detale and Nieobecnosci also add a portrait page 2 that lists the year's absences.
' PageInit swaps the column layout for each page before PrintDetail draws it. Podsumowanie
' rebuilds the layout again, because its column count depends on the absence symbols returned by
' the logic class.
Imports Lanlerix.Kadry.Logic
Imports System.Drawing

Public Class prEwidencjaCzasuPracy
    Inherits prReportBase

    Public Enum enTyp
        Detale
        Podsumowania
        Nieobecnosci
    End Enum

    Private CzasPracyLogic As New CzasPracy
    ''' <summary>
    ''' Must be set before Init, which reads it to choose the start offset and page count;
    ''' PrintDetail reads it again to decide whether the day grid is drawn.
    ''' </summary>
    Public Typ As enTyp

    ''' <summary>
    ''' Year, employee id and employee name are captured once in Init and reused by every page and
    ''' every data call.
    ''' </summary>
    Private _rok As Integer
    Private _pracID As Long
    Private _PracName As String


    Public Sub New()
        MyBase.New()

        priv_Print.DefaultPageSettings.Landscape = True

        DocumentName = "Ewidencja czasu pracy"
        ReportHeaderFont = New Font("Times New Roman CE", 7, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 7, FontStyle.Regular)

        ' One row height is shared by header rows and detail rows; 2 * Reportww is the room left
        ' for the two header rows.
        Reportww = 18

        Me(enSections.Title) = 75
        Me(enSections.Detail) = Reportww
        Me(enSections.StartPage) = 2 * Reportww

    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        ' Reset to landscape on each Init because PageInit switches the page settings to portrait
        ' for page 2.
        priv_Print.DefaultPageSettings.Landscape = True

        ' Both values are converted implicitly from the parameter text, so an empty value cannot
        ' become a year or an id; that is why they are the two required parameters.
        _rok = Parameters("rok", "")
        _pracID = Parameters("pracid", "")

        Dim PracLogi As New Logic.Kadry.cPracownik(_pracID)
        _PracName = PracLogi.Name

        ReportTitles = New String() {"KARTA EWIDENCJI CZASU PRACY", "ZA " & _rok & ", dla: " & _PracName}

        Dim KadryLogic As New Logic.Kadry

        ' The page count does not come from this data: Fixed mode combined with the MaxPage values
        ' below decides how many pages print.
        ReportData = KadryLogic.PracownicyIDFromGroup(Parameters("groupid", ""), False)

        CalculatePagesMode = enCalculatePagesMode.Fixed

        ' Detale reserves 36 units for the standard header rows above the day grid. The other
        ' types start at 0 because their page 1 begins with Podsumowanie, which draws its own
        ' headers.
        If Typ = enTyp.Detale Then
            Me(enSections.StartPage) = 2 * Reportww
            MaxPage = 2
        ElseIf Typ = enTyp.Nieobecnosci Then
            Me(enSections.StartPage) = 0
            MaxPage = 2
        Else
            Me(enSections.StartPage) = 0
            MaxPage = 1
        End If

    End Sub

    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)

        Select Case CurrentPage
            Case 1
                ReportHeaders1 = New String() {"", "Dni miesiąca"}
                ReportHeaders2 = New String() {"Miesiąc", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"}

                ' Month column runs 0-50, then 31 day columns of 32 units each, so ColsW(32) = 50
                ' + 31 * 32 = 1042; ColsW holds edges, hence one more entry than ColsF and ColsA.
                Dim Celww As Integer = 32
                Dim ColsW(0 To 32) As Integer
                Dim ColsF(0 To 31) As Print.enFmt
                Dim ColsA(0 To 31) As ContentAlignment

                ColsW(0) = 0
                ColsW(1) = 50
                ColsF(0) = Print.enFmt.enString
                ColsA(0) = ContentAlignment.MiddleCenter
                ' Each pass sets edge i together with the format and alignment of column i-1,
                ' covering day columns 1 to 31.
                For i As Integer = 2 To 32
                    ColsW(i) = ColsW(i - 1) + Celww
                    ColsF(i - 1) = Print.enFmt.enNumber
                    ColsA(i - 1) = ContentAlignment.MiddleCenter
                Next

                ReportColsWidth = ColsW
                ReportFmt = ColsF
                ReportAlignment = ColsA
                ReportHeaders2Alignment = ColsA

                ' The first header row is a blank cell over the month column and one cell from 50
                ' to 1042 spanning all day columns.
                ReportHeadersWidth = New Integer() {0, ColsW(1), ColsW(32)}

            Case 2
                priv_Print.DefaultPageSettings.Landscape = False
                ' The list's two header rows (Nieobecnosci starts with no room for them).
                Me(enSections.StartPage) = 2 * Reportww

                ReportHeaders1 = New String() {"Lista nieobecności za " & _rok & ", dla: " & _PracName}
                ReportHeaders2 = New String() {"Data od", "Data do", "Rodzaj"}

                ReportHeadersWidth = New Integer() {0, 700}
                ' Data od and Data do get 100 units each and Rodzaj the remaining 500, matching
                ' the single 700-wide header above.
                ReportColsWidth = New Integer() {0, 100, 200, 700}

                ReportFmt = New Print.enFmt() {Print.enFmt.enDate, Print.enFmt.enDate, Print.enFmt.enString}

                ReportAlignment = New ContentAlignment() {ContentAlignment.TopLeft, ContentAlignment.TopLeft, ContentAlignment.TopLeft}
                ReportHeaders2Alignment = New ContentAlignment() {ContentAlignment.TopLeft, ContentAlignment.TopLeft, ContentAlignment.TopLeft}
        End Select

    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, ReportTitles, 10)
        ' The lower rule sits 15 units above the end of the 75-unit title section, at 60.
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title) - 15, PageWidth, Me(enSections.Title) - 15)
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        Dim CurrentY As Integer = 0

        Select Case CurrentPage
            Case 1
                If Typ = enTyp.Detale Then
                    ' One row per month, 12 rows of 18 units, with the day values for month i
                    ' supplied by ObecnoscDetalePracGet.
                    For i As Integer = 1 To 12
                        DrawTableRow(g, Pens.Black, ReportColsWidth, CurrentY, Reportww, False, True)
                        DrawTableRowText(g, Brushes.Black, ReportFont, CzasPracyLogic.ObecnoscDetalePracGet(_pracID, _rok, i, 2), ReportColsWidth, ReportAlignment, CurrentY, Reportww)
                        CurrentY += Reportww
                    Next
                    g.DrawLine(Pens.Black, 0, CurrentY, ReportColsWidth(ReportColsWidth.Length - 1), CurrentY)
                    ' Adds a 20-unit gap before the summary; without Detale the summary starts at
                    ' the top of the detail area.
                    CurrentY += 20
                End If

                Podsumowanie(g, CurrentY)
                
            Case 2

                ' The list covers the whole calendar year rok, from 1 January to 31 December,
                ' limited to the CzasPracy group but including every absence type.
                Dim od As Date = DateSerial(_rok, 1, 1)
                Dim do2 As Date = DateSerial(_rok, 12, 31)
                Dim lista As DataTable = CzasPracyLogic.NieobecnosciList(_pracID, od, do2, CzasPracy.enGrupyNieobecnosci.CzasPracy, CzasPracy.enNieobecnosciTypy.Wszystkie, "")
                For Each row As DataRow In lista.Rows
                    DrawTableRow(g, Pens.Black, ReportColsWidth, CurrentY, Reportww, False, True)

                    ' The list row supplies only the id; dates and type name come from a second
                    ' lookup of the full absence record.
                    Dim niob As CzasPracy.structNieobecnosc = CzasPracyLogic.Nieobecnosc(row("id"))

                    DrawTableRowText(g, Brushes.Black, ReportFont, New String() {niob.DataOd, niob.DataDo, niob.TypName}, ReportColsWidth, ReportAlignment, CurrentY, Reportww)
                    CurrentY += Reportww
                Next

                g.DrawLine(Pens.Black, 0, CurrentY, ReportColsWidth(ReportColsWidth.Length - 1), CurrentY)
        End Select

    End Sub

    ''' <summary>
    ''' Draws both header rows, twelve month rows and a shaded year-total row from Y down, using its
    ''' own column layout. Nine fixed columns (the month plus eight hour figures) are followed by
    ''' one column per absence symbol.
    ''' </summary>
    Private Sub Podsumowanie(ByVal g As Graphics, ByVal Y As Integer)

        Dim Symbole() As String = CzasPracyLogic.NieobecnosciSymbole
        Dim StartC As Integer = 9
        Dim iloscC As Integer = Symbole.Length
        Dim razem As Integer = StartC + iloscC

        ' Header spans: blank over the 25-wide month column, hours from 25 to 25 + 8 * 42 = 361,
        ' absences from 361 to 361 + iloscC * 54; with 4 symbols the table ends at 577.
        ReportHeadersWidth = New Integer() {0, 25, 25 + (StartC - 1) * 42, 25 + (StartC - 1) * 42 + iloscC * 54}
        ReportHeaders1 = New String() {"", "Podsumowanie godzin", "Podsumowanie nieobecności (dni, godziny)"}
        ReportHeaders2Alignment = New ContentAlignment() {ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter}
        ReportHeaders2 = New String() {"Mies.", "Norma", "N.0%", "N.50%", "N.100%", "N.200%", "Razem", "Nocne", "W.niedz"}

        ' Grows the nine fixed labels to razem entries, keeping them, and appends the symbols as
        ' labels of column 9 onwards.
        ReDim Preserve ReportHeaders2(StartC + iloscC - 1)
        For i As Integer = 1 To iloscC
            ReportHeaders2(StartC + i - 1) = Symbole(i - 1)
        Next

        ' ReportColsWidth holds razem + 1 edges for razem columns, while format and alignment hold
        ' one entry per column.
        ReDim ReportColsWidth(razem)
        ReDim ReportFmt(razem - 1)
        ReDim ReportAlignment(razem - 1)

        ReportColsWidth(0) = 0
        ReportFmt(0) = Print.enFmt.enNumber
        ReportAlignment(0) = ContentAlignment.MiddleCenter

        ' Edge i closes column i-1. Edge 1 makes the month column 25 wide, edges 2 to 9 make the
        ' eight hour columns 42 each, and later edges plus the final one give each symbol column
        ' 54, matching the header spans.
        For i As Integer = 1 To razem - 1
            Select Case i
                Case 1
                    ReportColsWidth(i) = ReportColsWidth(i - 1) + 25
                    ReportFmt(i) = Print.enFmt.enString
                Case Is < StartC + 1
                    ReportColsWidth(i) = ReportColsWidth(i - 1) + 42
                    ReportFmt(i) = Print.enFmt.enDecimal
                Case Else
                    ReportColsWidth(i) = ReportColsWidth(i - 1) + 54
                    ReportFmt(i) = Print.enFmt.enNumber
            End Select

            ReportAlignment(i) = ContentAlignment.MiddleCenter

        Next

        ReportColsWidth(razem) = ReportColsWidth(razem - 1) + 54


        FillTableRow(g, ReportFillBrushes, ReportPen, ReportHeadersWidth, Y, Reportww, False, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, ReportHeaders1, ReportHeadersWidth, ReportHeaders1Alignment, Y + 0, Reportww)

        Y += Reportww

        FillTableRow(g, ReportFillBrushes, ReportPen, ReportColsWidth, Y, Reportww, True, True)
        ' Column labels use ReportAlignment, so they are centred like the data rows below them.
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, ReportHeaders2, ReportColsWidth, ReportAlignment, Y + 0, Reportww)

        Y += Reportww

        Dim obecnoscSpec As CzasPracy.StructObecnoscGodziny
        Dim specTab() As String
        ReDim specTab(razem - 1)

        For m As Integer = 1 To 12

            DrawTableRow(g, Pens.Black, ReportColsWidth, Y, Reportww, False, True)
            ' Month number goes in column 0, then the hours for month m go through FmtSpec into
            ' columns 1 to 8.
            specTab(0) = m

            obecnoscSpec = CzasPracyLogic.ObecnoscGet(_pracID, m, _rok)

            specTab(1) = FmtSpec(obecnoscSpec.GodzinyNormalne)
            specTab(2) = FmtSpec(obecnoscSpec.NadGodziny0)
            specTab(3) = FmtSpec(obecnoscSpec.NadGodziny1)
            specTab(4) = FmtSpec(obecnoscSpec.NadGodziny2)
            specTab(5) = FmtSpec(obecnoscSpec.NadGodziny3)
            specTab(6) = FmtSpec(obecnoscSpec.GodzinyRazem)
            specTab(7) = FmtSpec(obecnoscSpec.GodzinyNocne)
            specTab(8) = FmtSpec(CzasPracyLogic.PracaWNiedzieleISwieta(_pracID, m, _rok))

            ' Absence figures fill column 9 onwards in returned order. The result must line up
            ' with NieobecnosciSymbole and hold at most iloscC entries, or the index runs past
            ' specTab.
            Dim nieobecnosci() As String = CzasPracyLogic.NieobecnosciPodsumowaniaGrup(_pracID, _rok, m, Parameters("systemgodzinowy", ""))
            For i As Integer = 0 To nieobecnosci.Length - 1
                specTab(9 + i) = nieobecnosci(i)
            Next

            DrawTableRowText(g, Brushes.Black, ReportFont, specTab, ReportColsWidth, ReportAlignment, Y, Reportww)
            Y += Reportww

        Next
        g.DrawLine(Pens.Black, 0, Y, ReportColsWidth(ReportColsWidth.Length - 1), Y)
        ' The year-total row is shaded like the headers and labelled S; the same calls, made
        ' without a month argument, return whole-year values.
        FillTableRow(g, ReportFillBrushes, ReportPen, ReportColsWidth, Y, Reportww, False, True)
        specTab(0) = "S"

        obecnoscSpec = CzasPracyLogic.ObecnoscGet(_pracID, _rok)
        specTab(1) = FmtSpec(obecnoscSpec.GodzinyNormalne)
        specTab(2) = FmtSpec(obecnoscSpec.NadGodziny0)
        specTab(3) = FmtSpec(obecnoscSpec.NadGodziny1)
        specTab(4) = FmtSpec(obecnoscSpec.NadGodziny2)
        specTab(5) = FmtSpec(obecnoscSpec.NadGodziny3)
        specTab(6) = FmtSpec(obecnoscSpec.GodzinyRazem)
        specTab(7) = FmtSpec(obecnoscSpec.GodzinyNocne)
        specTab(8) = FmtSpec(CzasPracyLogic.PracaWNiedzieleISwieta(_pracID, _rok))

        Dim nieobecnosciSum() As String = CzasPracyLogic.NieobecnosciPodsumowaniaGrup(_pracID, _rok, Parameters("systemgodzinowy", ""))
        For i As Integer = 0 To nieobecnosciSum.Length - 1
            specTab(9 + i) = nieobecnosciSum(i)
        Next


        DrawTableRowText(g, Brushes.Black, ReportFont, specTab, ReportColsWidth, ReportAlignment, Y, Reportww)
        Y += Reportww
        g.DrawLine(Pens.Black, 0, Y, ReportColsWidth(ReportColsWidth.Length - 1), Y)


    End Sub

    ''' <summary>
    ''' Zero prints as a bare 0 rather than 0.00; other values get two decimals and at least one
    ''' integer digit, so 7.5 gives 7.50 and 0.25 gives 0.25.
    ''' </summary>
    Private Function FmtSpec(ByVal Value As Decimal) As String
        If Value = 0 Then
            Return 0
        Else
            Return Format(Value, "##0.00")
        End If
    End Function

    ''' <summary>
    ''' groupid and systemgodzinowy are not required and are read with an empty-string fallback.
    ''' </summary>
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"pracid", "rok"}
    End Function
End Class
