''' <summary>
''' Prints the employment summary for a CIT-ST filing: total headcount on the last day of the chosen
''' month, then a table of headcount per workplace location. PrintTitle normalises the date into
''' _Data, and both PrintDetail queries use that field. The title must therefore be printed before
''' the detail, or the queries run with the default Date value.
''' </summary>
Public Class prRaportCITST : Inherits prHF_firma_Base
    Protected Empty As Boolean = True
    Protected LogicKadry As New Logic.Kadry
    Private _Data As Date

    Public Sub New()
        MyBase.New()
        _sHeights(enSections.Title) = 90
        DocumentName = "Raport do CIT-ST"
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)

        _Data = CDate(Parameters("data"))
        ' Moves the date to the month's last day via DaysInMonth; a date in February of a leap
        ' year becomes day 29.
        _Data = DateSerial(_Data.Year, _Data.Month, Date.DaysInMonth(_Data.Year, _Data.Month))
        Dim st() As String = {"Raport do CIT-ST", "Stan na dzień: " & _Data}
        Title(g, st)

        g.DrawLine(Pens.DarkBlue, 0, _sHeights(enSections.Title) - 10, PageWidth, _sHeights(enSections.Title) - 10)


    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        Dim Data As DateTime = CDate(Parameters("data", ""))
        Dim szerokosci() As Integer = {0, 170, 340, 520, 600, 700}
        Dim Zatrudnienie As Logic.Kadry.structZatrudnienie = LogicKadry.GetZatrudnienie(_Data, False, False)

        Dim y As Integer
        RamkiGrupujace(g, 1, "ZATRUDNIENIE OGÓŁEM", y, enRamkiIloscWierszy.Wiersze2, szerokosci(5))
        RamkaPodwojna(g, "Liczba zatrudnionych ogółem na ostatni dzień miesiąca", Zatrudnienie.Osoby, szerokosci(0), szerokosci(4), szerokosci(5), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)

        ' The second call leaves a gap of one row height between the total and the location table.
        RamkaAddWysokosc(y)

        Dim TempY = y
        RamkaGrupujacaGorna(g, "LICZBA ZATRUDNIENIONYCH W ZAKŁADACH", y, szerokosci(5), HorizontalAlignment.Left)
        RamkaPojedyncza(g, "Województwo", szerokosci(0), szerokosci(1), y, enWypelnienie.Lekkie)
        RamkaPojedyncza(g, "Powiat", szerokosci(1), szerokosci(2), y, enWypelnienie.Lekkie)
        RamkaPojedyncza(g, "Gmina", szerokosci(2), szerokosci(3), y, enWypelnienie.Lekkie)
        RamkaPojedyncza(g, "Kod", szerokosci(3), szerokosci(4), y, enWypelnienie.Lekkie)
        RamkaPojedyncza(g, "Zatrudnionych", szerokosci(4), szerokosci(5), y, enWypelnienie.Lekkie)
        RamkaAddWysokosc(y)

        ' The numbered left frame spans one 19-unit row from TempY, covering the header row.
        RamkaGrupujacaLewa(g, 2, TempY, 19)

        Dim dtCIT = LogicKadry.GetZatrudnienieCIT(_Data)
        For Each dr As DataRow In dtCIT.Rows
            For k = 1 To 5
                ' Columns 0-4 of each result row fill the five cells between consecutive
                ' szerokosci entries, under the headers in the same order, so the query must
                ' return at least five columns.
                RamkaPojedyncza(g, CStr(dr(k - 1)), szerokosci(k - 1), szerokosci(k), y, enWypelnienie.Brak)
            Next
            RamkaAddWysokosc(y)
        Next
    End Sub

End Class
