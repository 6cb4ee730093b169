' Prints a blank monthly attendance sheet with one employee per page, for an employee group. Init
' loads the group's employee IDs and sets one page per row. Each PrintDetail call draws the title,
' a day-by-day grid and the heading for the employee at row CurrentDetail. It then fills each day
' with dash marks for free days, a vacation note, or the preset from/to times, and moves
' CurrentDetail on by one.
Imports Lanlerix.Kadry.Wydruki.Print
Public Class prCzasPracyListaObecnosciCzystaPoj
    Inherits prHFBase
    Protected CzasPracyLogic As New Logic.CzasPracy
    Protected prt_dt As DataTable
    Protected prt_Mies As Integer
    Protected prt_rok As Integer
    Protected SzerokoscTabeli As Integer = 0
    ''' <summary>
    ''' ID of the employee whose page is being drawn; PrintDetail sets it from prt_dt.
    ''' </summary>
    Protected PracID As Long
    Protected _Nr As Integer = 0
    Public Sub New()
        DocumentName = "Lista obecności czysta"
        ' The title section is given zero height; the title is drawn at the top of PrintDetail
        ' instead.
        Me(enSections.Title) = 0
        CalculatePagesMode = enCalculatePagesMode.Fixed
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"groupid", "rok", "miesiac"}
    End Function

    ''' <summary>
    ''' MaxPage equals the number of employees, so an empty group yields no pages; month and year
    ''' are converted implicitly from the parameter values.
    ''' </summary>
    Public Overrides Sub Init()
        Dim fdt As New Logic.Kadry
        prt_dt = fdt.PracownicyIDFromGroup(Parameters("groupid", ""), True)
        prt_Mies = Parameters("miesiac", "")
        prt_rok = Parameters("rok", "")
        MaxPage = prt_dt.Rows.Count
        _Nr = 0
    End Sub

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        Dim f As New Logic.Firma(False)
        ' The company's city is joined with the "data" parameter and right-aligned across the full
        ' page width.
        Dim adr As String = f.Miasto & ", " & Parameters("data", "")
        DrawString(g, adr, _
                       Fonts(enStandardFont.Tekst10), _
                       Brushes.Black, _
                       PageWidth, 0, HorizontalAlignment.Right)
        KadryFirmaShort(g, 0, False)

    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)

        StandardFont = Fonts(enStandardFont.Tekst10)
        Dim arr() As String = {"Lista obecności za " & prt_Mies & "/" & prt_rok, _
                               "dla: " & Parameters("groupidname", "")}
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, arr, 10)
        g.DrawLine(Pens.DarkBlue, 0, 60, PageWidth, 60)

        ' VSTART of 65 keeps the grid just below the blue rules drawn at 0 and 60.
        Dim VSTART As Integer = 65
        ' Width of the signature column. The fixed columns take 30 + 60 + 60, so with
        ' PageWidth 690 this is 540 - 1 = 539 and the table is 689 wide.
        Dim wDZIEN As Integer = (PageWidth - 150) - 1

        ' Column edges: day number 0–30, start time 30–90, end time 90–150, signature 150 to the
        ' table's right edge.
        Dim colPos() As Integer = {0, _
                                    30, _
                                    30 + 60 * 1, _
                                    30 + 60 * 2, _
                                    30 + 60 * 2 + wDZIEN}
        SzerokoscTabeli = colPos(4)

        ' Pionowe linie
        g.DrawLine(Pens.Black, colPos(0), VSTART, colPos(4), VSTART)
        DrawString(g, "Dz.", colPos(0), 0 + VSTART, HorizontalAlignment.Left)
        ' The header block is three 24-unit rows (72 units); the column caption row sits between
        ' VSTART+72 and the first day line.
        g.DrawLine(Pens.Black, colPos(1), VSTART + 72, colPos(4), VSTART + 72)
        g.DrawLine(Pens.Black, colPos(0), VSTART + 72, colPos(4), VSTART + 72)
        ' Day row i starts at VSTART + 24·(3+i), so day 1 begins at 161; after the loop, i is
        ' ile+1 and the line below closes the last row (905 for a 31-day month).
        Dim ile As Integer = DateTime.DaysInMonth(prt_rok, prt_Mies)
        Dim i As Integer
        For i = 1 To ile
            g.DrawLine(Pens.Black, colPos(0), VSTART + 24 * (3 + i), colPos(4), VSTART + 24 * (3 + i))
            DrawString(g, i, colPos(0) + 15.0, VSTART + 24 * (3 + i), HorizontalAlignment.Center)
        Next
        g.DrawLine(Pens.Black, colPos(0), VSTART + 24 * (3 + i), colPos(4), VSTART + 24 * (3 + i))
        ' Poziome linie
        For i = 0 To 4
            Select Case i
                Case 2, 3, 5, 6, 8, 9
                    g.DrawLine(Pens.Black, colPos(i), VSTART + 72, colPos(i), VSTART + 24 * (3 + ile + 1))

                Case Else
                    g.DrawLine(Pens.Black, colPos(i), VSTART, colPos(i), VSTART + 24 * (3 + ile + 1))
            End Select
        Next

        Dim dateOD As String = Parameters("godzinaod", "")
        Dim dateDO As String = Parameters("godzinado", "")

        Dim pracKalID As Long
        Dim j, x, x1, x2, x3 As Integer
        Dim prac As Logic.Kadry.cPracownik

        ' Runs once, so the column indexes 1+3i, 2+3i and 3+3i resolve to 1, 2 and 3.
        For i = 0 To 0
            If (CurrentDetail + i) > prt_dt.Rows.Count - 1 Then Exit For
            PracID = prt_dt.Rows(CurrentDetail + i)(0)
            prac = New Logic.Kadry.cPracownik(PracID)
            pracKalID = CzasPracyLogic.GetPracKalId(PracID)
            ' Centre of the span from column 1 to the right edge: 30 + (120+539)/2 = 359.5, which
            ' becomes 360 when assigned to the Integer.
            x = colPos(1 + 3 * i) + (120 + wDZIEN) / 2
            x1 = colPos(1 + 3 * i)
            x2 = colPos(2 + 3 * i)
            x3 = colPos(3 + 3 * i)
            ' The shown number is the page's ordinal, CurrentDetail + 1.
            _Nr = CurrentDetail + 1
            DrawString(g, _Nr & " " & prac.Nazwisko, x, VSTART + 5, HorizontalAlignment.Center)
            DrawString(g, prac.Imie, x, VSTART + 24, HorizontalAlignment.Center)

            DrawString(g, "Zatr.:" & prac.DataZatrudnienia & ", etat:" & prac.WymiarEtatuString, _
                                                           Fonts(enStandardFont.Tekst8), x, VSTART + 48, HorizontalAlignment.Center)

            DrawString(g, "od godz.", _
                                                           Fonts(enStandardFont.Tekst8), x1 + 30.0, VSTART + 72, HorizontalAlignment.Center)

            DrawString(g, "do godz.", _
                                                           Fonts(enStandardFont.Tekst8), x2 + 30.0, VSTART + 72, HorizontalAlignment.Center)

            DrawString(g, "podpis", _
                                                           Fonts(enStandardFont.Tekst8), x3 + wDZIEN / 2, VSTART + 72, HorizontalAlignment.Center)
            For j = 1 To ile
                ' A day counts as free only if the employee has a calendar ID above 0 and that
                ' calendar marks the day free; without a calendar, every day is treated as a
                ' workday.
                If pracKalID > 0 AndAlso CzasPracyLogic.IsDayFree(pracKalID, DateSerial(prt_rok, prt_Mies, j)) Then
                    Dim chm As Char
                    Dim dl() As Integer
                    ' With Monday as the first day, Weekday returns 6 for Saturday: six '-' in the
                    ' time columns and ten in the signature column. Other free days get four and
                    ' six '=' marks, which matches the legend.
                    If Weekday(DateSerial(prt_rok, prt_Mies, j), FirstDayOfWeek.Monday) = 6 Then 'So

                        chm = "-"
                        dl = {6, 10}
                    Else
                        chm = "="
                        dl = {4, 6}
                    End If
                    DrawString(g, StrDup(dl(0), chm), x1 + 30.0, VSTART + 24 * (3 + j), HorizontalAlignment.Center)
                    DrawString(g, StrDup(dl(0), chm), x2 + 30.0, VSTART + 24 * (3 + j), HorizontalAlignment.Center)
                    DrawString(g, StrDup(dl(1), chm), x3 + wDZIEN / 2, VSTART + 24 * (3 + j), HorizontalAlignment.Center)
                Else
                    ' A vacation day replaces the preset times with a note, left-aligned from the
                    ' middle of the start-time column.
                    If CzasPracyLogic.isNieobecnosciwDniu(PracID, DateSerial(prt_rok, prt_Mies, j), Logic.CzasPracy.enNieobecnosciTypy.UrlopWypoczynkowy) Then
                        DrawString(g, "Urlop wypoczynkowy", x1 + 30.0, VSTART + 24 * (3 + j), HorizontalAlignment.Left)
                    Else
                        ' Any other workday gets the same godzinaod and godzinado parameter
                        ' values.
                        DrawString(g, dateOD, x1 + 30.0, VSTART + 24 * (3 + j), HorizontalAlignment.Center)
                        DrawString(g, dateDO, x2 + 30.0, VSTART + 24 * (3 + j), HorizontalAlignment.Center)

                    End If


                End If
            Next
        Next

        ' The legend sits one row below the closing grid line, at (ile+5)·24 past VSTART.
        DrawString(g, "Legenda: '-' soboty; '=' niedziele i święta.", 0, VSTART + (ile + 5) * 24, HorizontalAlignment.Left)


        ' One employee per page, matching MaxPage set in Init.
        CurrentDetail += 1

    End Sub

End Class
