' Prints a monthly attendance list for an employee group, with four employees per page. Each
' employee column is split into halves for hours and a signature. Init loads the group's employee
' IDs and sets the page count. PrintTitle draws the month heading and resets the running number
' _Nr. PrintDetail draws the grid and headings for up to four employees starting at CurrentDetail,
' marks free days and vacations, then moves CurrentDetail on by four.
Imports Lanlerix.Kadry.Wydruki.Print

Public Class prCzasPracyListaObecnosciGodzinyPodpis
    Inherits prHFBase
    Dim CzasPracyLogic As New Logic.CzasPracy
    Dim _dt As DataTable
    Dim _Mies As Integer
    Dim _rok As Integer
    ''' <summary>
    ''' Running number shown before each surname; it is reset in PrintTitle and increased for every
    ''' employee drawn.
    ''' </summary>
    Dim _Nr As Integer = 0

    Public Sub New()
        DocumentName = "Lista obecności godziny podpis"
        CalculatePagesMode = enCalculatePagesMode.Fixed
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"groupid", "rok", "miesiac"}
    End Function

    Public Overrides Sub Init()
        Dim fdt As New Logic.Kadry
        _dt = fdt.PracownicyIDFromGroup(Parameters("groupid", ""), True)
        _Mies = Parameters("miesiac", "")
        _rok = Parameters("rok", "")
        ' The number of pages is rounded up from count/4: for 9 employees, Int(2.25) = 2 plus 1
        ' for the remainder gives 3 pages, while 8 gives exactly 2.
        MaxPage = Int(_dt.Rows.Count / 4) + IIf((_dt.Rows.Count Mod 4) > 0, 1, 0)
    End Sub


    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        MyBase.PrintHeader(g)
        KadryFirmaShort(g, 0, False)

    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)
        Dim arr() As String = {"Lista obecności za " & _Mies & "/" & _rok, _
                               "dla: " & Parameters("groupidname", "")}
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, arr, 10)
        ' The lower rule is drawn at the title section's height, so it follows whatever height the
        ' base class assigns.
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title), PageWidth, Me(enSections.Title))
        _Nr = 0
    End Sub


    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)

        StandardFont = Fonts(enStandardFont.Tekst10)
        Dim VSTART As Integer = 5
        Dim hDZIEN As Integer = 30
        ' Four equal employee columns share the width left after the 30-unit day column; with
        ' PageWidth 690, each is 165 wide.
        Dim wPRACOWNIK As Integer = (PageWidth - hDZIEN) / 4

        Dim colPos() As Integer = {0, _
                                    hDZIEN, _
                                    hDZIEN + wPRACOWNIK * 1, _
                                    hDZIEN + wPRACOWNIK * 2, _
                                    hDZIEN + wPRACOWNIK * 3, _
                                    hDZIEN + wPRACOWNIK * 4}

        ' Pionowe linie
        g.DrawLine(Pens.Black, colPos(0), VSTART, colPos(5), VSTART)
        DrawString(g, "Dz.", colPos(0), 0 + VSTART, HorizontalAlignment.Left)
        g.DrawLine(Pens.Black, colPos(1), VSTART + 72, colPos(5), VSTART + 72)
        g.DrawLine(Pens.Black, colPos(0), VSTART + 72, colPos(5), VSTART + 72)
        Dim ile As Integer = DateTime.DaysInMonth(_rok, _Mies)
        Dim i As Integer
        For i = 1 To ile
            g.DrawLine(Pens.Black, colPos(0), VSTART + 24 * (3 + i), colPos(5), VSTART + 24 * (3 + i))
            DrawString(g, i, colPos(0) + hDZIEN / 2, VSTART + 24 * (3 + i), HorizontalAlignment.Center)
        Next
        g.DrawLine(Pens.Black, colPos(0), VSTART + 24 * (3 + i), colPos(5), VSTART + 24 * (3 + i))
        ' Poziome linie
        For i = 0 To 5
            ' Every column edge runs the full grid height. Each employee column also gets a middle
            ' split line that starts at the first day row, so the "hours / signature" caption cell
            ' above it stays whole.
            g.DrawLine(Pens.Black, colPos(i), VSTART, colPos(i), VSTART + 24 * (3 + ile + 1))

            Select Case i
                Case 1, 2, 3, 4
                    Dim xplus As Single = colPos(i) + wPRACOWNIK / 2
                    g.DrawLine(Pens.Black, xplus, VSTART + 24 * 4, xplus, VSTART + 24 * (3 + ile + 1))

            End Select
        Next

        Dim pracID As Long
        Dim pracKalID As Long
        Dim j, x As Integer
        Dim prac As Logic.Kadry.cPracownik

        ' On the last page, Exit For stops once fewer than four employees remain.
        For i = 0 To 3
            If (CurrentDetail + i) > _dt.Rows.Count - 1 Then Exit For
            pracID = _dt.Rows(CurrentDetail + i)(0)
            prac = New Logic.Kadry.cPracownik(pracID)
            pracKalID = CzasPracyLogic.GetPracKalId(pracID)

            ' x is the centre of the employee column, which is also where its split line runs.
            x = colPos(1 + i) + wPRACOWNIK / 2
            _Nr += 1
            DrawString(g, _Nr & " " & prac.Nazwisko, x, VSTART + 5, HorizontalAlignment.Center)
            DrawString(g, prac.Imie, x, VSTART + 24, HorizontalAlignment.Center)

            DrawString(g, "Zatr.:" & prac.DataZatrudnienia & ", etat:" & prac.WymiarEtatuString, _
                                                           Fonts(enStandardFont.Tekst8), x, VSTART + 48, HorizontalAlignment.Center)

            DrawString(g, "ilość godz. / podpis", _
                                                           Fonts(enStandardFont.Tekst8), x, VSTART + 72, HorizontalAlignment.Center)

            For j = 1 To ile
                ' On free days, Saturday gets 15 '-' marks and other free days get 10 '=' marks,
                ' centred across the split.
                If pracKalID > 0 AndAlso CzasPracyLogic.IsDayFree(pracKalID, DateSerial(_rok, _Mies, j)) Then
                    Dim chm As Char
                    Dim dl As Integer
                    If Weekday(DateSerial(_rok, _Mies, j), FirstDayOfWeek.Monday) = 6 Then 'So

                        chm = "-"
                        dl = 15
                    Else
                        chm = "="
                        dl = 10
                    End If
                    DrawString(g, StrDup(dl, chm), x, VSTART + 24 * (3 + j), HorizontalAlignment.Center)
                Else
                    ' A vacation note starts at the column's left edge; ordinary workdays stay
                    ' blank so hours and signatures can be filled in by hand.
                    If CzasPracyLogic.isNieobecnosciwDniu(pracID, DateSerial(_rok, _Mies, j), Logic.CzasPracy.enNieobecnosciTypy.UrlopWypoczynkowy) Then
                        DrawString(g, "Urlop wypoczynkowy", colPos(i + 1), VSTART + 24 * (3 + j), HorizontalAlignment.Left)
                    End If
                End If
            Next

        Next

        ' Moving on by four matches the page count computed in Init.
        CurrentDetail += 4

    End Sub

End Class
