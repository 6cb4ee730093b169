' Two printable monthly attendance sheets built on prHFBase. Each class's Init loads a group's
' employee IDs and fixes the page count, PrintTitle resets the running number, and PrintDetail
' draws one page. That page is a grid of day rows with a fixed number of employee columns, and
' CurrentDetail moves on by that number. The first class gives each employee from-hour, signature,
' to-hour and signature columns, two employees per page. The second class gives one signature
' column per employee, four per page. Both mark the employee's free calendar days with dashes or
' equals signs and write a label on days with an Urlop_Wypoczynkwowy absence.
Imports Lanlerix.Kadry.Logic
Imports System.Windows.Forms.HorizontalAlignment
Imports System.Drawing

Public Class prCzasPracyListaObecnosciCzysta2Podpisy
    Inherits prHFBase

    ''' <summary>
    ''' Shared by every PrintDetail call to look up each employee's calendar, free days and
    ''' absences.
    ''' </summary>
    Dim CzasPracyLogic As New CzasPracy
    Dim _dt As DataTable
    Dim _Mies As Integer
    Dim _rok As Integer
    ''' <summary>
    ''' Running number printed before each surname; PrintTitle resets it and each drawn employee
    ''' block increments it.
    ''' </summary>
    Dim _Nr As Integer = 0

    Sub New()
        Me.DocumentName = "Lista obecności czysta 2 podpisy"
        Me.CalculatePagesMode = enCalculatePagesMode.Fixed
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"groupid", "rok", "miesiac"}
    End Function


    Public Overrides Sub Init()
        Dim K As New Logic.Kadry()
        ' Column 0 of each row is read later as the employee ID.
        _dt = K.PracownicyIDFromGroup(Parameters("groupid", ""), True)
        _Mies = Parameters("miesiac", "")
        _rok = Parameters("rok", "")
        ' Ceiling of rows / 2 because each page holds two employees; 5 rows give Int(2.5) + 1 = 3
        ' pages, and 0 rows give 0.
        MaxPage = Int(_dt.Rows.Count / 2) + IIf(_dt.Rows.Count Mod 2 > 0, 1, 0)
    End Sub

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        MyBase.PrintHeader(g)
        KadryFirmaShort(g, 0, False)
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)
        Dim S As String() = {"Lista obecności za " & _Mies & "/" & _rok, "dla: " & Parameters("groupidname", "")}
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Me.Title(g, S, 10)
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title), PageWidth, Me(enSections.Title))
        _Nr = 0
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)

        StandardFont = Fonts(enStandardFont.Tekst10)
        ' Width of each signature column. With PageWidth 750, (750 - 390) / 3 - 1 = 119, so
        ' Tabs(9) = 30 + 4 * 60 + 4 * 119 = 746 stays inside the page.
        Dim Cw As Integer = (PageWidth - 390) / 3 - 1
        Const Av As Integer = 30
        Dim Tabs() As Integer
        ReDim Tabs(0 To 10)
        Tabs(0) = 0
        Tabs(1) = Av
        Tabs(2) = Tabs(1) + 60
        Tabs(3) = Tabs(2) + Cw
        Tabs(4) = Tabs(3) + 60
        Tabs(5) = Tabs(4) + Cw
        Tabs(6) = Tabs(5) + 60
        Tabs(7) = Tabs(6) + Cw
        Tabs(8) = Tabs(7) + 60
        Tabs(9) = Tabs(8) + Cw


        ' The top 72 units hold three 24-unit header lines (surname, first name, employment); the
        ' column-label row and day rows follow, with day Dz's row starting at posy + 24 * (3 +
        ' Dz).
        Dim posy As Integer = 5
        g.DrawLine(Pens.Black, Tabs(0), posy, Tabs(9), posy)
        DrawString(g, "Dz.", Tabs(0), posy + 0, Left)
        g.DrawLine(Pens.Black, Tabs(1), posy + 72, Tabs(9), posy + 72)
        g.DrawLine(Pens.Black, Tabs(0), posy + 72, Tabs(9), posy + 72)

        Dim ostDz As Integer = DateTime.DaysInMonth(_rok, _Mies)

        Dim Dz As Integer
        For Dz = 1 To ostDz
            g.DrawLine(Pens.Black, Tabs(0), posy + 24 * (3 + Dz), Tabs(9), posy + 24 * (3 + Dz))
            DrawString(g, Dz, Tabs(0) + 15, posy + 24 * (3 + Dz), Center)
        Next
        ' After the loop Dz equals ostDz + 1, so this closes the last day's row; for a 30-day
        ' month y = 5 + 24 * 34 = 821.
        g.DrawLine(Pens.Black, Tabs(0), posy + 24 * (3 + Dz), Tabs(9), posy + 24 * (3 + Dz))

        For i As Integer = 0 To 9
            Select Case i
                Case 2, 3, 4, 6, 7, 8
                    g.DrawLine(Pens.Black, Tabs(i), posy + 72, Tabs(i), posy + 24 * (3 + ostDz + 1))
                Case Else
                    g.DrawLine(Pens.Black, Tabs(i), posy, Tabs(i), posy + 24 * (3 + ostDz + 1))
            End Select
        Next

        ' Start and end hours are printed on every day that is neither free nor leave.
        Dim h As String = Parameters("godzinaod", "")
        Dim d1 As String = Parameters("godzinado", "")
        Dim czask As Long

        For i = 0 To 1
            ' On the last page with an odd employee count, only the first block is filled.
            If CurrentDetail + i > _dt.Rows.Count - 1 Then Exit For
            Dim prac_id As Long = _dt.Rows(CurrentDetail + i)(0)
            Dim prac As New Logic.Kadry.cPracownik(prac_id)
            ' A calendar ID of 0 or less skips the free-day test, so such an employee gets hours
            ' or leave on every day.
            czask = CzasPracyLogic.GetPracKalId(prac_id)

            ' Centre of the employee's block, which is 60 + Cw + 60 + Cw wide; i = 0 uses Tabs 1–4
            ' and i = 1 uses Tabs 5–8.
            Dim X As Integer = Tabs(1 + 4 * i) + (120 + Cw * 2) / 2
            Dim T1 As Integer = Tabs(1 + 4 * i)
            Dim T2 As Integer = Tabs(2 + 4 * i)
            Dim T3 As Integer = Tabs(3 + 4 * i)
            Dim T4 As Integer = Tabs(4 + 4 * i)

            _Nr = _Nr + 1

            DrawString(g, _Nr & " " & prac.Nazwisko, X, posy + 5, Center)
            DrawString(g, prac.Imie, X, posy + 24, Center)
            DrawString(g, "Zatr.:" & prac.DataZatrudnienia & ", etat:" & prac.WymiarEtatuString, Fonts(enStandardFont.Tekst8), X, posy + 48, Center)
            DrawString(g, "od godz.", Fonts(enStandardFont.Tekst8), T1 + 30, posy + 72, Center)
            DrawString(g, "podpis", Fonts(enStandardFont.Tekst8), T2 + Cw / 2, posy + 72, Center)
            DrawString(g, "do godz.", Fonts(enStandardFont.Tekst8), T3 + 30, posy + 72, Center)
            DrawString(g, "podpis", Fonts(enStandardFont.Tekst8), T4 + Cw / 2, posy + 72, Center)

            For dz = 1 To ostDz
                If czask > 0 AndAlso CzasPracyLogic.IsDayFree(czask, DateSerial(_rok, _Mies, dz)) Then

                    Dim znak As Char
                    Dim szer As Integer()
                    ' With Monday as first day, Weekday returns 6 for Saturday; every other free
                    ' day gets '=' as the legend states.
                    If Weekday(DateSerial(_rok, _Mies, dz), FirstDayOfWeek.Monday) = 6 Then
                        znak = "-"
                        szer = {6, 10}
                    Else
                        znak = "="
                        szer = {4, 6}
                    End If
                    ' Shorter runs fill the 60-wide hour columns, longer ones fill the signature
                    ' columns.
                    DrawString(g, StrDup(szer(0), znak), T1 + 30, posy + 24 * (3 + dz), Center)
                    DrawString(g, StrDup(szer(1), znak), T2 + Cw / 2, posy + 24 * (3 + dz), Center)
                    DrawString(g, StrDup(szer(0), znak), T3 + 30, posy + 24 * (3 + dz), Center)
                    DrawString(g, StrDup(szer(1), znak), T4 + Cw / 2, posy + 24 * (3 + dz), Center)

                ElseIf CzasPracyLogic.isNieobecnosciwDniu(prac_id, DateSerial(_rok, _Mies, dz), CzasPracy.enNieobecnosciTypy.Urlop_Wypoczynkwowy) Then
                    ' The label starts left-aligned at the from-hour column's centre and can run
                    ' across the following columns.
                    DrawString(g, "Urlop wypoczynkowy", T1 + 30, posy + 24 * (3 + dz), Left)
                Else
                    DrawString(g, h, T1 + 30, posy + 24 * (3 + dz), Center)
                    DrawString(g, d1, T3 + 30, posy + 24 * (3 + dz), Center)
                End If
            Next


        Next
        ' The legend goes below the grid, only on the final page.
        If CurrentPage = MaxPage Then
            DrawString(g, "Legenda: '-' soboty; '=' niedziele i święta.", 0, posy + (ostDz + 5) * 24, Left)
        End If

        ' Moves past the two employees this page consumed; the base class presumably compares
        ' CurrentDetail with the row count.
        CurrentDetail = CurrentDetail + 2

    End Sub

End Class


''' <summary>
''' Same report with one signature column per employee and no hour columns, so four employees fit on
''' a page.
''' </summary>
Public Class prCzasPracyListaObecnosciCzystaBezGodzin
    Inherits prHFBase

    Dim CzasPracyLogic As New CzasPracy
    Dim _dt As DataTable
    Dim _Mies As Integer
    Dim _rok As Integer
    Dim _Nr As Integer = 0

    Sub New()
        Me.DocumentName = "Lista obecności czysta"
        Me.CalculatePagesMode = enCalculatePagesMode.Fixed
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"groupid", "rok", "miesiac"}
    End Function


    Public Overrides Sub Init()
        Dim K As New Logic.Kadry()
        _dt = K.PracownicyIDFromGroup(Parameters("groupid", ""), True)
        _Mies = Parameters("miesiac", "")
        _rok = Parameters("rok", "")
        ' Ceiling of rows / 4; 9 rows give 2 + 1 = 3 pages.
        MaxPage = Int(_dt.Rows.Count / 4) + IIf(_dt.Rows.Count Mod 4 > 0, 1, 0)
    End Sub

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        MyBase.PrintHeader(g)
        KadryFirmaShort(g, 0, False)
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)
        Dim S As String() = {"Lista obecności za " & _Mies & "/" & _rok, "dla: " & Parameters("groupidname", "")}
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Me.Title(g, S, 10)
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title), PageWidth, Me(enSections.Title))
        _Nr = 0
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)

        StandardFont = Fonts(enStandardFont.Tekst10)
        Dim Av As Integer = 30
        ' Splits the width left after the day column into four equal columns; PageWidth 750 gives
        ' Cw 180 and Tabs(5) = 750.
        Dim Cw As Integer = (PageWidth - Av) / 4
        Dim Tabs() As Integer
        ReDim Tabs(0 To 5)
        Tabs(0) = 0
        Tabs(1) = Av
        Tabs(2) = Tabs(1) + Cw
        Tabs(3) = Tabs(2) + Cw
        Tabs(4) = Tabs(3) + Cw
        Tabs(5) = Tabs(4) + Cw

        Dim posy As Integer = 5
        g.DrawLine(Pens.Black, Tabs(0), posy, Tabs(5), posy)
        DrawString(g, "Dz.", Tabs(0), posy + 0, Left)
        g.DrawLine(Pens.Black, Tabs(1), posy + 72, Tabs(5), posy + 72)
        g.DrawLine(Pens.Black, Tabs(0), posy + 72, Tabs(5), posy + 72)

        Dim ostDz As Integer = DateTime.DaysInMonth(_rok, _Mies)

        Dim Dz As Integer
        For Dz = 1 To ostDz
            g.DrawLine(Pens.Black, Tabs(0), posy + 24 * (3 + Dz), Tabs(5), posy + 24 * (3 + Dz))
            DrawString(g, Dz, Tabs(0) + Av / 2, posy + 24 * (3 + Dz), Center)
        Next
        g.DrawLine(Pens.Black, Tabs(0), posy + 24 * (3 + Dz), Tabs(5), posy + 24 * (3 + Dz))

        ' All six vertical lines run full height because no employee block is subdivided.
        For i As Integer = 0 To 5
            g.DrawLine(Pens.Black, Tabs(i), posy, Tabs(i), posy + 24 * (3 + ostDz + 1))
        Next

        Dim czask As Long

        For i = 0 To 3
            If CurrentDetail + i > _dt.Rows.Count - 1 Then Exit For
            Dim prac_id As Long = _dt.Rows(CurrentDetail + i)(0)
            Dim prac As New Logic.Kadry.cPracownik(prac_id)
            czask = CzasPracyLogic.GetPracKalId(prac_id)

            ' Centre of this employee's single column.
            Dim X As Integer = Tabs(1 + i) + Cw / 2

            _Nr = _Nr + 1

            DrawString(g, _Nr & " " & prac.Nazwisko, X, posy + 5, Center)
            DrawString(g, prac.Imie, X, posy + 24, Center)
            DrawString(g, "Zatr.:" & prac.DataZatrudnienia, Fonts(enStandardFont.Tekst8), X, posy + 48, Center)
            DrawString(g, "podpis", Fonts(enStandardFont.Tekst8), X, posy + 72, Center)


            For dz = 1 To ostDz
                If czask > 0 AndAlso CzasPracyLogic.IsDayFree(czask, DateSerial(_rok, _Mies, dz)) Then

                    Dim znak As Char
                    Dim szer As Integer

                    If Weekday(DateSerial(_rok, _Mies, dz), FirstDayOfWeek.Monday) = 6 Then
                        znak = "-"
                        szer = 15
                    Else
                        znak = "="
                        szer = 10
                    End If
                    ' A single centred run in the employee's column: 15 dashes on Saturdays, 10
                    ' equals signs on other free days.
                    DrawString(g, StrDup(szer, znak), X, posy + 24 * (3 + dz), Center)

                ElseIf CzasPracyLogic.isNieobecnosciwDniu(prac_id, DateSerial(_rok, _Mies, dz), CzasPracy.enNieobecnosciTypy.Urlop_Wypoczynkwowy) Then
                    ' Working days without leave stay blank for a handwritten signature.
                    DrawString(g, "Urlop wypoczynkowy", Tabs(1 + i), posy + 24 * (3 + dz), Left)
                End If
            Next


        Next

        ' Moves past the four employees this page consumed.
        CurrentDetail = CurrentDetail + 4

    End Sub

End Class
