' Prints an average-employment report with one row per day of a month (typ 1) or per month of a
' year (typ 2). Init sets a two-level header, the column edges, the number formats and which
' columns are summed, then loads the rows from LogicKadry. PrintSummary adds a label row, then a
' row that divides each summed column total by the number of data rows, followed by two notes.
Imports Lanlerix.Common.Xml
Friend Class prSrednieZatrudnienie
    Inherits prReportBaseSum

    Protected LogicKadry As New Logic.Kadry

    ''' <summary>
    ''' Any other value leaves ReportHeaders1, ReportTitles and ReportData unset by Init.
    ''' </summary>
    Public typ As Integer
    '1-miesiac
    '2-rok

    Public Sub New()
        OrientationPortrait = True
        DocumentName = "Średnie zatrudnienie"
        Section(Print.enSections.Title) = 85
        ReportHeaderFont = New Font("Times New Roman CE", 10, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 10, FontStyle.Regular)
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        Select Case typ
            Case 1 'miesiac
                ReportHeaders1 = _
                    New String() {"Dzień", "Osoby", "Etaty"}
            Case 2 'rok
                ReportHeaders1 = _
                    New String() {"Mies.", "Osoby", "Etaty"}
        End Select
        ' Top header edges: the first label spans 0 to 50, Osoby 50 to 380 and Etaty 380 to 710.
        ' This matches six 55-wide columns per group after the 50-wide number column.
        ReportHeadersWidth = New Integer() {0, 50, 2 * 190, 710}
        ReportHeaders2 = _
            New String() {"Nr", "Razem", "Pełnospr.", "Niepełnospr.", "N. K.1", "N. K.2", "N. K.3", _
                          "Razem", "Pełnospr.", "Niepełnospr.", "N. K.1", "N. K.2", "N. K.3"}

        ReDim ReportAlignment(ReportHeaders2.Length - 1)
        ' Edges need one more entry than the 13 columns, so this array has 14.
        ReDim ReportColsWidth(ReportHeaders2.Length)
        ReDim ReportFmt(ReportHeaders2.Length - 1)
        ReDim SumMark(ReportHeaders2.Length - 1)
        ' Data ColWidths
        ReportAlignment(0) = ContentAlignment.MiddleCenter
        ReportColsWidth(0) = 0
        ReportColsWidth(1) = 50
        ReportFmt(0) = Print.enFmt.enNumber
        SumMark(0) = False
        ' Each edge adds 55 to the previous one: 50, 105, and so on up to 50 + 12 × 55 = 710, the
        ' same right edge as the top header.
        For i = 1 To ReportHeaders2.Length - 1
            ReportAlignment(i) = ContentAlignment.MiddleRight
            ReportColsWidth(i + 1) = ReportColsWidth(i) + 55
            ReportFmt(i) = Print.enFmt.enDecimal
            SumMark(i) = True
        Next

        ' Both values are read for either typ, and the yearly query is also given miesiac.
        Dim miesiac As Integer = Parameters("miesiac", "")
        Dim rok As Integer = Parameters("rok", "")

        Select Case typ
            Case 1 'miesiac
                ReportTitles = _
                    New String() {"Raport średniego zatrudnienia", "na miesiąc: " & miesiac & " rok: " & rok}
                ReportData = LogicKadry.SrednieZatrudnienieNaMiesiacGetTB(miesiac, rok)
            Case 2 'rok
                ReportTitles = _
                    New String() {"Raport średniego zatrudnienia", "na rok: " & rok}
                ReportData = LogicKadry.SrednieZatrudnienieNaRokGetTB(miesiac, rok)
        End Select

    End Sub


    Protected Overrides Sub PrintSummary(ByVal g As Graphics)
        ' A single cell spanning the full table width, from 0 to 710, holds the label row.
        Dim SumColsWidth As Integer() = New Integer() {0, ReportHeadersWidth(ReportHeadersWidth.Length - 1)}

        FillTableRow(g, ReportFillBrushes, ReportPen, SumColsWidth, 0, [Reportww], False, True)

        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, New String() {"Srednia"}, SumColsWidth, _
                     New ContentAlignment() {ContentAlignment.MiddleLeft}, 0, [Reportww])

        ' Draws the grid for the averages row, one row height below the label row.
        DrawTableRow(g, Pens.Black, ReportColsWidth, Reportww, Reportww, True, True)


        Dim i As Integer
        Dim RCount As Integer = ReportData.Rows.Count
        Dim len As Integer = Sum.Length
        Dim ss(len - 1) As String
        For i = 0 To len - 1
            If SumMark(i) = True Then
                ' Average = column total / row count, so a total of 620 over 31 days gives 20.
                ' Column 0 is not summed and stays blank.
                ss(i) = fmtString(Sum(i) / RCount, ReportFmt(i))
            Else
                ss(i) = ""
            End If
        Next
        DrawTableRowText(g, Brushes.Black, ReportFont, ss, ReportColsWidth, ReportAlignment, Reportww, [Reportww])

        ' The two notes sit 25 and 45 units below Reportww.
        DrawString(g, "UWAGA: W liczbie zatrudnionych NIE uwzględniane są osoby na urlopie wychowawczym", _
                       Fonts(Print.enStandardFont.Tekst8), 0, Reportww + 25, Windows.Forms.HorizontalAlignment.Left)

        DrawString(g, "Raport NIE uwzględnia osób o typie 'Uczeń'", _
                       Fonts(Print.enStandardFont.Tekst8), 0, Reportww + 45, Windows.Forms.HorizontalAlignment.Left)


    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return {"miesiac", "rok"}
    End Function
End Class
