' Draws one month's attendance and working-time sheet for a single employee per page, followed by
' a notes panel to its right. PrintDetail takes the employee at CurrentDetail from prt_dt and
' draws a day-per-row grid for prt_Mies/prt_rok. Each day is marked as a free day, annual leave,
' or filled with the default hours from the "godzinaod"/"godzinado" parameters. It then draws
' blank overtime and total lines, the month's working-time norm from the employee's calendar, and
' a boxed table of absence codes. CurrentDetail advances by one per call, so each page covers one
' employee.
Imports Lanlerix.Kadry.Logic.CzasPracy
Imports Lanlerix.Kadry.Logic.Kadry

Public Class prCzasPracyListaObecnosciCzystaPojNot

    Inherits prCzasPracyListaObecnosciCzystaPoj

    Public Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' Lays out the whole page from fixed pixel offsets in one pass. The y origin is 0 under the
    ''' title rule, and the grid starts at TableTop = 65.
    ''' </summary>
    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        StandardFont = Fonts(Print.enStandardFont.Tekst10)

        Dim TableTop, TableDniWidth As Integer
        'Nagłówek
        Dim ReportHeaders As String() = {"Lista obecności i czasu pracy za " & prt_Mies & "/" & prt_rok, "dla: " & Parameters("groupidname")}
        Dim TableWidth() As Integer
        Dim i As Integer

        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, ReportHeaders)
        g.DrawLine(Pens.DarkBlue, 0, 60, PageWidth, 60)

        TableTop = 65
        TableDniWidth = 120
        ' These are the left x edges of the six table columns: day number 0–30, from-hour 30–90,
        ' to-hour 90–150, signature 150–270, worked hours 270–330, duty hours 330–390.
        ' SzerokoscTabeli keeps the right edge (390) so the notes panel can start after it.
        ReDim TableWidth(6)
        TableWidth(0) = 0
        TableWidth(1) = 30
        TableWidth(2) = TableWidth(1) + 60
        TableWidth(3) = TableWidth(2) + 60
        TableWidth(4) = TableWidth(3) + TableDniWidth
        TableWidth(5) = TableWidth(4) + 60
        TableWidth(6) = TableWidth(5) + 60
        SzerokoscTabeli = TableWidth(6)

        Dim DniWMiesiacu As Integer

        'Naglowki
        g.DrawLine(Pens.Black, TableWidth(0), TableTop, TableWidth(6), TableTop)
        DrawString(g, "Dz.", TableWidth(0), TableTop + 0, HorizontalAlignment.Left)
        ' The header band is three 24-px rows tall (72 px). Day row i has its top line at TableTop
        ' + (3+i)*24, so day 1 starts at 65 + 96 = 161.
        g.DrawLine(Pens.Black, TableWidth(1), TableTop + 72, TableWidth(6), TableTop + 72)
        g.DrawLine(Pens.Black, TableWidth(0), TableTop + 72, TableWidth(6), TableTop + 72)

        'Dni miesiąca
        DniWMiesiacu = DateTime.DaysInMonth(prt_rok, prt_Mies)

        ' The day number is centred at x = 15, the middle of the 30-px day column.
        For i = 1 To DniWMiesiacu
            g.DrawLine(Pens.Black, TableWidth(0), TableTop + (3 + i) * 24, TableWidth(6), TableTop + (3 + i) * 24)
            DrawString(g, i, TableWidth(0) + 15, TableTop + (3 + i) * 24, HorizontalAlignment.Center)
        Next
        ' After the loop, i equals DniWMiesiacu + 1, so this line closes the last day row. For a
        ' 31-day month, i = 32 and the line falls at 65 + 35*24 = 905.
        g.DrawLine(Pens.Black, TableWidth(0), TableTop + (3 + i) * 24, TableWidth(6), TableTop + (3 + i) * 24)


        'Kolumny
        For i = 0 To 6
            ' Inner columns 2–5 start at the bottom of the header band, so the employee's name
            ' block spans columns 1–6 above them. The outer edges and the day-column edge (0, 1,
            ' 6) run the full height.
            Select Case i
                Case 2, 3, 4, 5
                    g.DrawLine(Pens.Black, TableWidth(i), TableTop + 72, TableWidth(i), TableTop + (3 + DniWMiesiacu + 1) * 24)
                Case Else
                    g.DrawLine(Pens.Black, TableWidth(i), TableTop, TableWidth(i), TableTop + (3 + DniWMiesiacu + 1) * 24)
            End Select
        Next

        Dim OdGodz As String
        Dim DoGodz As String

        ' These strings are written unchanged into every working day that is not annual leave;
        ' they are not validated or parsed.
        OdGodz = Parameters("godzinaod")
        DoGodz = Parameters("godzinado")

        Dim GodzOd, GodzDo, Podpis, GodzRob, GodzDyz As Integer
        Dim j As Integer
        Dim Prac As cPracownik
        Dim tPracKalId As Long
        Dim SzerokoscDni As Integer
        Dim LiniaChar As Char
        Dim LiniaLength() As Integer

        ' The loop runs once (i = 0), so every 3*i offset below is zero and the columns are the
        ' ones computed above. Nothing is drawn for the employee when CurrentDetail is past the
        ' last row of prt_dt.
        For i = 0 To 0
            If CurrentDetail + i <= prt_dt.Rows.Count - 1 Then
                ' PracID is a member rather than a local, and the calendar lookup for the norm
                ' after this loop reads it.
                PracID = prt_dt.Rows(CurrentDetail + i).Item(0)
                Prac = New cPracownik(PracID)
                ' A calendar id of 0 or less disables free-day marking in the day loop, so every
                ' day then gets leave text or default hours.
                tPracKalId = CzasPracyLogic.GetPracKalId(PracID)

                ' This is the centre x for the name block: 30 + (120 + 120) / 2 = 150.
                SzerokoscDni = TableWidth(1 + 3 * i) + (120 + TableDniWidth) / 2
                GodzOd = TableWidth(1 + 3 * i)
                GodzDo = TableWidth(2 + 3 * i)
                Podpis = TableWidth(3 + 3 * i)
                GodzRob = TableWidth(4 + 3 * i)
                GodzDyz = TableWidth(5 + 3 * i)

                ' The printed sequence number is 1-based, one more than the zero-based row index.
                _Nr = CurrentDetail + 1
                DrawString(g, _Nr & " " & Prac.Nazwisko, SzerokoscDni, TableTop + 5, HorizontalAlignment.Center)
                DrawString(g, Prac.Imie, SzerokoscDni, TableTop + 24, HorizontalAlignment.Center)
                DrawString(g, "Zatr.:" & Prac.DataZatrudnienia & ", etat:" & Prac.WymiarEtatuString, Fonts(Print.enStandardFont.Tekst8), SzerokoscDni, TableTop + 48, HorizontalAlignment.Center)


                'Wypełnic pola dla pracowników
                DrawString(g, "od godz.", Fonts(Print.enStandardFont.Tekst8), GodzOd + 30, TableTop + 72, HorizontalAlignment.Center)
                ' Labels go on the fourth header row (TableTop + 72). Each is centred at the left
                ' edge plus 30, the middle of a 60-px column; the signature label is centred at
                ' 150 + 60 = 210.
                DrawString(g, "do godz.", Fonts(Print.enStandardFont.Tekst8), GodzDo + 30, TableTop + 72, HorizontalAlignment.Center)
                DrawString(g, "podpis", Fonts(Print.enStandardFont.Tekst8), Podpis + TableDniWidth / 2, TableTop + 72, HorizontalAlignment.Center)
                DrawString(g, "g.rob.", Fonts(Print.enStandardFont.Tekst8), GodzRob + 30, TableTop + 72, HorizontalAlignment.Center)
                DrawString(g, "g.dyz.", Fonts(Print.enStandardFont.Tekst8), GodzDyz + 30, TableTop + 72, HorizontalAlignment.Center)

                For j = 1 To DniWMiesiacu

                    ' A day is marked as free only when the employee has a calendar and that
                    ' calendar reports the date as free.
                    If tPracKalId > 0 AndAlso _
                        CzasPracyLogic.IsDayFree(tPracKalId, DateSerial(prt_rok, prt_Mies, j)) Then

                        ' With Monday as the first weekday, 6 means Saturday. Saturdays get short
                        ' '-' runs (6 characters, 10 in the signature column). Other free days get
                        ' '=' runs (4 and 6), which the legend calls Sundays and holidays.
                        If Weekday(DateSerial(prt_rok, prt_Mies, j), FirstDayOfWeek.Monday) = 6 Then
                            LiniaChar = "-"c
                            LiniaLength = New Integer() {6, 10}

                        Else
                            LiniaChar = "="c
                            LiniaLength = New Integer() {4, 6}
                        End If

                        ' Index 0 of LiniaLength gives the dash count for the 60-px columns; index
                        ' 1 is used only for the wider signature column.
                        DrawString(g, StrDup(LiniaLength(0), LiniaChar), GodzOd + 30, TableTop + 24 * (3 + j), HorizontalAlignment.Center)

                        DrawString(g, StrDup(LiniaLength(0), LiniaChar), GodzDo + 30, TableTop + 24 * (3 + j), HorizontalAlignment.Center)
                        DrawString(g, StrDup(LiniaLength(1), LiniaChar), Podpis + TableDniWidth / 2, TableTop + 24 * (3 + j), HorizontalAlignment.Center)
                        DrawString(g, StrDup(LiniaLength(0), LiniaChar), GodzRob + 30, TableTop + 24 * (3 + j), HorizontalAlignment.Center)
                        DrawString(g, StrDup(LiniaLength(0), LiniaChar), GodzDyz + 30, TableTop + 24 * (3 + j), HorizontalAlignment.Center)
                    Else
                        ' This runs only for days that are not calendar-free. An annual-leave
                        ' absence replaces the hours with left-aligned text starting in the
                        ' from-hour column.
                        If CzasPracyLogic.isNieobecnosciwDniu(PracID, DateSerial(prt_rok, prt_Mies, j), enNieobecnosciTypy.Urlopwypoczynkowy) Then
                            DrawString(g, "Urlop wypoczynkowy", GodzOd + 30, TableTop + 24 * (3 + j), HorizontalAlignment.Left)
                        Else
                            'Godzinami
                            DrawString(g, OdGodz, GodzOd + 30, TableTop + 24 * (3 + j), HorizontalAlignment.Center)
                            DrawString(g, DoGodz, GodzDo + 30, TableTop + 24 * (3 + j), HorizontalAlignment.Center)
                        End If

                    End If

                Next


            End If
        Next i

        'Legenda
        DrawString(g, "Legenda: '-' soboty; '=' niedziele i święta.", 0, TableTop + (DniWMiesiacu + 5) * 24, HorizontalAlignment.Left)


        ' The next page printed moves on to the next row of prt_dt.
        CurrentDetail = CurrentDetail + 1

        'Notatki next page
        Dim NotatkiX, NotatkiY As Integer
        Dim NotatkiPrzesuniecie As Integer
        Dim DotsString As String
        ' The notes panel starts 10 px right of the attendance table and extends to PageWidth,
        ' which NotatkiY holds as an x coordinate.
        NotatkiX = SzerokoscTabeli + 10
        NotatkiY = PageWidth
        NotatkiPrzesuniecie = 50

        TableTop = 65

        DotsString = "..........."


        DrawString(g, "Notatki:", NotatkiX, TableTop, HorizontalAlignment.Left)
        DrawString(g, "..................................................................", NotatkiX, TableTop, HorizontalAlignment.Left)
        DrawString(g, "..................................................................", NotatkiX, TableTop, HorizontalAlignment.Left)
        DrawString(g, "..................................................................", NotatkiX, TableTop, HorizontalAlignment.Left)
        DrawString(g, "..................................................................", NotatkiX, TableTop, HorizontalAlignment.Left)
        DrawString(g, "..................................................................", NotatkiX, TableTop, HorizontalAlignment.Left)
        TableTop = TableTop + 10


        ' The norm is computed for the same PracID and month, in the hour system passed as
        ' "systemgodzinowy".
        Dim Kalendarz As Logic.CzasPracy.structKalendarz
        Dim Norma As String
        Dim LogicCzasPracy As New Logic.CzasPracy

        Kalendarz = LogicCzasPracy.KalendarzGetForPrac(PracID, prt_Mies, prt_rok, Parameters("systemgodzinowy"))

        ' The leading "" forces string concatenation. For example, 21 working days and 168 hours
        ' print as "21 dni/168.00h", with the decimal separator taken from the current culture.
        Norma = "" & Kalendarz.DniRobocze & " dni/" & Format(Kalendarz.GodzinyRobocze, "##0.00") & "h"
        DrawString(g, "Norma czasu pracy w miesiącu: " & Norma, NotatkiX, TableTop, HorizontalAlignment.Left)

        TableTop = TableTop + 10


        DrawString(g, "Godziny wg listy obecności" & vbTab & vbTab & DotsString, NotatkiX, TableTop, HorizontalAlignment.Left)
        DrawString(g, "w tym:", NotatkiX, TableTop, HorizontalAlignment.Left)
        ' Overtime lines are indented by NotatkiPrzesuniecie (50 px) under their "w tym:" heading.
        DrawString(g, "godzin nadliczb.    0%" & vbTab & vbTab & DotsString, NotatkiX + NotatkiPrzesuniecie, TableTop, HorizontalAlignment.Left)
        DrawString(g, "godzin nadliczb.    50%" & vbTab & DotsString, NotatkiX + NotatkiPrzesuniecie, TableTop, HorizontalAlignment.Left)
        DrawString(g, "godzin nadliczb.    100%" & vbTab & DotsString, NotatkiX + NotatkiPrzesuniecie, TableTop, HorizontalAlignment.Left)
        DrawString(g, "godzin nadliczb.    200%" & vbTab & DotsString, NotatkiX + NotatkiPrzesuniecie, TableTop, HorizontalAlignment.Left)
        DrawString(g, "nieobecności w pracy (godz.)" & vbTab & vbTab & DotsString, NotatkiX, TableTop, HorizontalAlignment.Left)
        DrawString(g, "(zgodnie z opisem)", NotatkiX, TableTop, HorizontalAlignment.Left)

        TableTop = TableTop + 10
        DrawString(g, "Razem godziny" & vbTab & vbTab & vbTab & vbTab & DotsString, NotatkiX, TableTop, HorizontalAlignment.Left)
        DrawString(g, "w tym:", NotatkiX, TableTop, HorizontalAlignment.Left)
        DrawString(g, "godz. nocne" & vbTab & vbTab & vbTab & DotsString, NotatkiX + NotatkiPrzesuniecie, TableTop, HorizontalAlignment.Left)
        DrawString(g, "w wolną sob., niedz. i święta" & vbTab & DotsString, NotatkiX + NotatkiPrzesuniecie, TableTop, HorizontalAlignment.Left)

        TableTop = TableTop + 10
        DrawString(g, "godziny dyżuru przepracowane" & vbTab & DotsString, NotatkiX, TableTop, HorizontalAlignment.Left)
        DrawString(g, "godziny wolne po dyżurach" & vbTab & vbTab & DotsString, NotatkiX, TableTop, HorizontalAlignment.Left)

        TableTop = TableTop + 20
        DrawString(g, "Podpis przełożonego ...............................", NotatkiX, TableTop, HorizontalAlignment.Left)
        TableTop = TableTop + 20


        'Ramki
        Dim Line() As Integer
        ' These are the row boundaries of the absence table: a 25-px "Liczba dni" heading, a 25-px
        ' code row, a 220-px row for vertical descriptions, and a 40-px row left blank for counts.
        ReDim Line(4)
        Line(0) = TableTop
        Line(1) = Line(0) + 25
        Line(2) = Line(1) + 25
        Line(3) = Line(2) + 220
        Line(4) = Line(3) + 40

        ' The panel width is split into nine equal columns. The Double quotient is rounded to
        ' Integer, so the nine columns may not reach NotatkiY exactly.
        Dim Width As Integer = (NotatkiY - NotatkiX) / 9

        For i = 0 To 4
            g.DrawLine(Pens.Black, NotatkiX, Line(i), NotatkiY, Line(i))
        Next

        ' Only the outer verticals (0 and 9) reach the top line; inner ones start at Line(1), so
        ' the "Liczba dni" heading spans all columns.
        For i = 0 To 9
            Select Case i
                Case 0, 9
                    g.DrawLine(Pens.Black, NotatkiX + Width * i, Line(0), NotatkiX + Width * i, Line(4))
                Case Else
                    g.DrawLine(Pens.Black, NotatkiX + Width * i, Line(1), NotatkiX + Width * i, Line(4))
            End Select
        Next

        DrawString(g, "Liczba dni", (NotatkiY - NotatkiX) / 2 + NotatkiX, TableTop + 3, HorizontalAlignment.Center)

        Dim Przyczyny() As String
        Dim Kody() As String

        ' Przyczyny and Kody are paired by index, one entry per column. The ninth pair is empty,
        ' leaving a blank column.
        Przyczyny = {"Uw", "Uż", "Um", "S", "OS", "CH", "O", "N", ""}
        Kody = {"Urlop wyp. i  rofil", "Urlop na żądanie", "Urlop macierzyński, Karmienia", "Szkolenia", "Oddelegowania i staże", "Zwolnienia lekarskie", "Opieka art. 188 kp", "Nieusprawiedliwione", ""}

        ' The vertical StringFormat lets long reason names fit in a narrow column. Using disposes
        ' it after the loop.
        Using PionowyFormat As New StringFormat(StringFormatFlags.DirectionVertical)
        For i = 0 To 8
            DrawString(g, Przyczyny(i), NotatkiX + Width * i + Width / 2, Line(1) + 3, HorizontalAlignment.Center)
            g.DrawString(Kody(i), Fonts(Print.enStandardFont.Tekst8), Brushes.Black, NotatkiX + Width * i + 10, Line(2) + 5, PionowyFormat)
        Next
        End Using


    End Sub


End Class
