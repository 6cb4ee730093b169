''' <summary>
''' Prints a landscape monthly attendance table for one employee group: one row per employee, with a
''' name column, 31 day columns and a signature column. Init reads "groupid", "rok" and "miesiac",
''' builds the titles and loads the group's employee IDs into ReportData. PageInit then sets the
''' column edges, formats and alignments that PrintDetail reuses for every row. PrintDetail takes
''' the ID from column 0 of the current row, fetches one string per cell from ObecnoscDetalePracGet,
''' puts the ordinal in front and draws the bordered row.
''' </summary>
Public Class prCzasPracyListaObecnosci
    Inherits prReportBase
    Dim CzasPracyLogic As New Logic.CzasPracy

    Private _Mies As Integer
    Private _rok As Integer
    Dim _Nr As Integer = 0

    Public Sub New()
        MyBase.New()

        priv_Print.DefaultPageSettings.Landscape = True
        Me.DocumentName = "Lista obecności"


        ReportHeaderFont = New Font("Times New Roman CE", 7, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 7, FontStyle.Regular)

        ' Rows are 18 high. The detail section is one row, and StartPage is two rows, the same
        ' count as the two header arrays set in Init.
        Reportww = 18
        Me(enSections.Title) = 65
        Me(enSections.Detail) = Reportww
        Me(enSections.StartPage) = 2 * Reportww

    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        ReportHeaders1 = New String() {"Pracownik", "Dni miesiąca", "Podpis"}
        ' There are 33 entries: the name, days 1 to 31, and an empty heading over the signature
        ' column, matching the 33 cells PageInit defines.
        ReportHeaders2 = New String() {"Nazwisko i imię", _
                                     "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", _
                                     "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", _
                                     "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", _
                                     ""}
        _Mies = Parameters("miesiac")
        _rok = Parameters("rok")
        ReportTitles = New String() {"Lista obecności za " & _
                                     _Mies & "/" & _rok, _
                                     "dla: " & Parameters("groupidname")
                                     }

        Dim lk As New Logic.Kadry
        ReportData = lk.PracownicyIDFromGroup(CType(Parameters("groupid"), Int64), True)

    End Sub


    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)

        ' ReportColsWidth holds 34 cumulative left edges for 33 cells, while format and alignment
        ' hold one entry per cell. The name cell runs from 0 to 140 and each day adds 27, so day
        ' 31 ends at 140 + 31 × 27 = 977 and the signature cell takes the rest up to PageWidth.
        Dim ReportColsWidth(33) As Integer
        Dim ReportFmt(32) As Lanlerix.Kadry.Wydruki.Print.enFmt
        Dim ReportAlignment(32) As System.Drawing.ContentAlignment

        ReportColsWidth(0) = 0
        ReportColsWidth(1) = 140
        ReportFmt(0) = enFmt.enString
        ReportAlignment(0) = ContentAlignment.MiddleLeft
        ' For W from 2 to 32 the edge index is W while the cell index is W − 1, so cells 1 to 31
        ' become centred numbers.
        For W = 2 To 32
            ReportColsWidth(W) = ReportColsWidth(W - 1) + 27
            ReportFmt(W - 1) = enFmt.enNumber
            ReportAlignment(W - 1) = ContentAlignment.MiddleCenter
        Next

        ReportColsWidth(33) = PageWidth
        ReportFmt(32) = enFmt.enString
        ReportAlignment(32) = ContentAlignment.MiddleCenter

        Me.ReportColsWidth = ReportColsWidth
        Me.ReportFmt = ReportFmt
        Me.ReportAlignment = ReportAlignment
        Me.ReportHeaders2Alignment = ReportAlignment
        ' The three top headings span the name (0 to 140), all the days (140 to 977) and the
        ' signature (977 to PageWidth).
        Me.ReportHeadersWidth = New Integer() {0, ReportColsWidth(1), ReportColsWidth(32), ReportColsWidth(33)}



    End Sub


    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)

        g.DrawLine(System.Drawing.Pens.DarkBlue, 0, 0, Me.PageWidth, 0)
        Me.Title(g, ReportTitles)
        ' The lower rule is drawn 5 above the Title section height.
        g.DrawLine(System.Drawing.Pens.DarkBlue, 0, Me(Lanlerix.Kadry.Wydruki.Print.enSections.Title) - 5, Me.PageWidth, Me(Lanlerix.Kadry.Wydruki.Print.enSections.Title) - 5)

    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As Drawing.Graphics)
        ' The row grid is drawn first, with the same column edges the text uses below.
        Me.DrawTableRow(g, System.Drawing.Pens.Black, Me.ReportColsWidth, 0, Me.Reportww, False, True)

        Dim PracID As Int64 = Me.ReportData.Rows(Me.CurrentDetail).Item(0)
        Dim PrKal() As String = CzasPracyLogic.ObecnoscDetalePracGet(PracID, _rok, _Mies, 1)
        ' _Nr follows the row index, so the ordinal keeps counting across pages and starts at 1 on each run.
        _Nr = Me.CurrentDetail + 1
        ' The first returned element is the name cell, so the ordinal goes in front of it.
        PrKal(0) = _Nr & " " & PrKal(0)

        Me.DrawTableRowText(g, _
                 Brushes.Black, _
                 ReportFont, _
                 PrKal, _
                 Me.ReportColsWidth, Me.ReportAlignment, 0, Me.Reportww)

    End Sub


    Public Overrides Function RequiredParameters() As String()
        Return New String() {"groupid", "rok", "miesiac"}
    End Function


End Class
