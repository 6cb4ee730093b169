''' <summary>
''' Prints a blank monthly attendance sheet for an employee group, with three employees side by side
''' on each page. Each day of the month gets one row, and each employee gets from, to and signature
''' columns. Init loads the group's IDs and fixes the page count before printing. Each PrintDetail
''' call draws the grid, fills in the three employees starting at CurrentDetail, then advances
''' CurrentDetail by 3 itself. Days off in an employee's work calendar are hatched, annual-leave
''' days are labelled, and all other days are pre-filled with the "godzinaod" and "godzinado"
''' parameter values.
''' </summary>
Public Class prCzasPracyListaObecnosciCzysta
    Inherits prHFBase
    Dim CzasPracyLogic As New Logic.CzasPracy

    Dim _dt As DataTable

    Dim _Mies As Integer
    Dim _rok As Integer
    Dim _Nr As Integer = 0

    Public Sub New()
        MyBase.New()

        DocumentName = "Lista obecności czysta"

        ' The page count is not derived from content; Init sets MaxPage before printing starts.
        CalculatePagesMode = enCalculatePagesMode.Fixed

    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"groupid", "rok", "miesiac"}
    End Function


    Public Overrides Sub Init()
        Dim lk As New Logic.Kadry
        _dt = lk.PracownicyIDFromGroup(CType(Parameters("groupid"), Int64), True)

        _Mies = Parameters("miesiac")
        _rok = Parameters("rok")
        ' This is the ceiling of the employee count over three. With 7 employees, Int(2.33) = 2
        ' plus 1 for the remainder gives 3 pages; an empty group gives 0.
        MaxPage = Int(_dt.Rows.Count / 3) + IIf(_dt.Rows.Count Mod 3 > 0, 1, 0)

    End Sub

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        MyBase.PrintHeader(g)
        KadryFirmaShort(g, 0, False)

    End Sub


    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        'Title
        MyBase.PrintTitle(g)

        Dim sTitles() As String = New String() _
                                    {"Lista obecności za " & _
                                     _Mies & "/" & _rok, _
                                     "dla: " & Parameters("groupidname")}
        g.DrawLine(System.Drawing.Pens.DarkBlue, 0, 0, Me.PageWidth, 0)
        Me.Title(g, sTitles)
        g.DrawLine(System.Drawing.Pens.DarkBlue, 0, Me(Lanlerix.Kadry.Wydruki.Print.enSections.Title), Me.PageWidth, Me(Lanlerix.Kadry.Wydruki.Print.enSections.Title))
        ' Resetting the counter here restarts the ordinal at 1 each time the title is printed.
        _Nr = 0
    End Sub


    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        Me.StandardFont = Me.Fonts(enStandardFont.Tekst10)

        Dim h As Integer
        Dim iCol As Integer


        Dim ww As Integer = 5

        ' The fixed widths are 30 for the day numbers plus six 60-wide time columns, 390 in all,
        ' and the rest is split into three signature columns. With PageWidth 690, iCol = 300 / 3 −
        ' 1 = 99 and the right edge iOkno(10) is 687.
        iCol = (Me.PageWidth - 390) / 3 - 1


        Dim iOkno(10) As Integer

        ' After the 30-wide day column, the edges repeat in groups of three per employee: from
        ' (60), to (60) and signature (iCol).
        iOkno(0) = 0
        iOkno(1) = 30
        iOkno(2) = iOkno(1) + 60
        iOkno(3) = iOkno(2) + 60
        iOkno(4) = iOkno(3) + iCol
        iOkno(5) = iOkno(4) + 60
        iOkno(6) = iOkno(5) + 60
        iOkno(7) = iOkno(6) + iCol
        iOkno(8) = iOkno(7) + 60
        iOkno(9) = iOkno(8) + 60
        iOkno(10) = iOkno(9) + iCol

        g.DrawLine(Pens.Black, iOkno(0), ww, iOkno(10), ww)

        Me.DrawString(g, "Dz.", iOkno(0), ww + 0, HorizontalAlignment.Left)

        g.DrawLine(Pens.Black, iOkno(1), ww + 72, iOkno(10), ww + 72)
        g.DrawLine(Pens.Black, iOkno(0), ww + 72, iOkno(10), ww + 72)

        ' Day row h lies between ww + 24 × (3 + h) and the next line. The first 72 units hold the
        ' employee details and the next 24 the column captions. For a 30-day month the last line
        ' lands at 5 + 24 × 34 = 821.
        Dim iDn As Integer = System.DateTime.DaysInMonth(_rok, _Mies)
        For h = 1 To iDn
            g.DrawLine(Pens.Black, iOkno(0), ww + 24 * (3 + h), iOkno(10), ww + 24 * (3 + h))
            ' Day numbers are centred at 15, the middle of the 30-wide day column.
            Me.DrawString(g, h, iOkno(0) + 15, ww + 24 * (3 + h), HorizontalAlignment.Center)
        Next


        ' After the loop, h equals iDn + 1, so this line closes the last day row.
        g.DrawLine(Pens.Black, iOkno(0), ww + 24 * (3 + h), iOkno(10), ww + 24 * (3 + h))


        For h1 = 0 To 10
            Select Case h1
                ' Inner edges of each employee block start below the details area, so the name
                ' spans all three columns; the outer edges run the full height.
                Case 2, 3, 5, 6, 8, 9
                    g.DrawLine(Pens.Black, iOkno(h1), ww + 72, iOkno(h1), ww + 24 * (3 + iDn + 1))
                Case Else
                    g.DrawLine(Pens.Black, iOkno(h1), ww, iOkno(h1), ww + 24 * (3 + iDn + 1))
            End Select
        Next

        Dim godzOd As String = Parameters("godzinaod")
        Dim godzDo As String = Parameters("godzinado")


        ' The last page may hold fewer than three employees, so the loop stops at the end of the
        ' table.
        For j = 0 To 2

            If CurrentDetail + j > _dt.Rows.Count - 1 Then
                Exit For
            End If

            Dim PracID As Int64 = _dt.Rows(CurrentDetail + j).Item(0)
            Dim p As New Logic.Kadry.cPracownik(PracID)
            Dim PracKal As Int64 = CzasPracyLogic.GetPracKalId(PracID)

            Dim iPdx As Integer       'centrowanie pola
            Dim iPoz1 As Integer
            Dim iPoz2 As Integer
            Dim iPoz3 As Integer

            ' This is the centre of the employee block: its left edge plus half of 60 + 60 + iCol.
            iPdx = iOkno(1 + 3 * j) + (120 + iCol) / 2
            iPoz1 = iOkno(1 + 3 * j)
            iPoz2 = iOkno(2 + 3 * j)
            iPoz3 = iOkno(3 + 3 * j)

            _Nr += 1
            Me.DrawString(g, _Nr & " " & p.Nazwisko, iPdx, ww + 5, HorizontalAlignment.Center)
            Me.DrawString(g, p.Imie, iPdx, ww + 24, HorizontalAlignment.Center)
            Me.DrawString(g, "Zatr.:" & p.DataZatrudnienia & ", etat:" & p.WymiarEtatuString, _
                Me.Fonts(enStandardFont.Tekst8), iPdx, ww + 48, HorizontalAlignment.Center)


            Me.DrawString(g, "od godz.", Me.Fonts(enStandardFont.Tekst8), iPoz1 + 30, ww + 72, HorizontalAlignment.Center)
            Me.DrawString(g, "do godz.", Me.Fonts(enStandardFont.Tekst8), iPoz2 + 30, ww + 72, HorizontalAlignment.Center)
            Me.DrawString(g, "podpis", Me.Fonts(enStandardFont.Tekst8), iPoz3 + iCol / 2, ww + 72, HorizontalAlignment.Center)

            For h = 1 To iDn
                ' An employee without a calendar (PracKal 0 or less) has no day treated as free,
                ' so every day gets hours or the leave label.
                If PracKal > 0 AndAlso CzasPracyLogic.IsDayFree(PracKal, DateSerial(_rok, _Mies, h)) Then
                    Dim sString As Char
                    Dim iRight() As Integer
                    ' With vbMonday as the first day, Saturday is 6. Saturdays get longer '-' runs
                    ' (6 and 10), and any other free day gets shorter '=' runs (4 and 6), as the
                    ' legend explains.
                    If Weekday(DateSerial(_rok, _Mies, h), vbMonday) = 6 Then
                        sString = "-"
                        iRight = New Integer() {6, 10}
                    Else
                        sString = "="
                        iRight = New Integer() {4, 6}
                    End If
                    Me.DrawString(g, StrDup(iRight(0), sString), iPoz1 + 30, ww + 24 * (3 + h), HorizontalAlignment.Center)
                    Me.DrawString(g, StrDup(iRight(0), sString), iPoz2 + 30, ww + 24 * (3 + h), HorizontalAlignment.Center)
                    Me.DrawString(g, StrDup(iRight(1), sString), iPoz3 + iCol / 2, ww + 24 * (3 + h), HorizontalAlignment.Center)

                Else
                    If CzasPracyLogic.isNieobecnosciwDniu(PracID, DateSerial(_rok, _Mies, h), _
                                                          Logic.CzasPracy.enNieobecnosciTypy.UrlopWypoczynkowy) Then
                        ' The leave text is left-aligned from the centre of the from column, so it
                        ' extends to the right from there.
                        Me.DrawString(g, "Urlop wypoczynkowy", iPoz1 + 30, ww + 24 * (3 + h), HorizontalAlignment.Left)
                    Else
                        Me.DrawString(g, godzOd, iPoz1 + 30, ww + 24 * (3 + h), HorizontalAlignment.Center)
                        Me.DrawString(g, godzDo, iPoz2 + 30, ww + 24 * (3 + h), HorizontalAlignment.Center)
                    End If
                End If
            Next

        Next

        ' The legend appears only on the last page, one row below the table's bottom line at (iDn
        ' + 4) × 24.
        If CurrentPage = MaxPage Then
            Me.DrawString(g, "Legenda: '-' soboty; '=' niedziele i święta.", 0, ww + (iDn + 5) * 24, HorizontalAlignment.Left)
        End If

        ' The cursor moves three employees per page, matching the division used for MaxPage.
        CurrentDetail += 3

    End Sub
End Class
