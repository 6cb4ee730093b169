' Prints a blank monthly attendance sheet, one page per employee of a group. Init loads the
' group's employee IDs, the month and the year, and sets the fixed page count to the number of
' employees. PrintHeader adds the city, date and company lines. PrintDetail draws the grid for the
' employee at CurrentDetail and then advances it, so each page uses the next row of prt_dt. Day
' rows are pre-filled from the employee's work calendar and absences: free days get filler marks,
' vacation days a note, and other days the default start and end hours.
Imports Lanlerix.Kadry.Logic
Imports System.Drawing
Imports System.Windows.Forms
Imports Lanlerix.Kadry.Support
Imports System.Data.SqlClient

Public Class prCzasPracyListaObecnosciCzystaPoj2
    Inherits prHFBase

    Protected CzasPracyLogic As New CzasPracy

    ''' <summary>
    ''' Employee IDs of the group; column 0 of each row is read as the ID, and one row yields one
    ''' page.
    ''' </summary>
    Protected prt_dt As DataTable
    Protected prt_Mies, prt_rok As Integer

    ''' <summary>
    ''' Holds the right edge of the grid (550) after PrintDetail has run.
    ''' </summary>
    Protected SzerokoscTabeli As Integer = 0

    Protected PracID As Long
    ''' <summary>
    ''' One-based running number printed before the surname, so it restarts at 1 whenever Init runs.
    ''' </summary>
    Protected _Nr As Integer = 0

    Public Sub New()
        MyBase.New()
        Me.DocumentName = "Lista obecności czysta"

        Sections(enSections.Title) = 0

        Me.CalculatePagesMode = enCalculatePagesMode.Fixed

    End Sub
    ''' <summary>
    ''' Only these three parameters are listed as required; data, groupidname, godzinaod and
    ''' godzinado are read later with an empty second argument.
    ''' </summary>
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"groupid", "rok", "miesiac"}

    End Function


    Public Overrides Sub Init()
        Dim Kadry As New Logic.Kadry

        prt_dt = Kadry.PracownicyIDFromGroup(CLng(Parameters("groupid", "")), True)
        prt_Mies = CInt(Parameters("miesiac", ""))
        prt_rok = CInt(Parameters("rok", ""))

        ' The page count equals the number of employees, which matches Fixed page mode and the
        ' one-employee-per-call loop in PrintDetail.
        MaxPage = prt_dt.Rows.Count
        _Nr = 0

    End Sub

#Region "Main"

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        Dim f As New Firma(False)

        Dim s As String = f.Miasto

        s = s & ", " & Parameters("data", "")

        Me.DrawString(g, s, Fonts(enStandardFont.Tekst10), Brushes.Black, Me.PageWidth, 0, HorizontalAlignment.Right)

        Me.KadryFirmaShort(g, 0, False)

    End Sub
    ''' <summary>
    ''' Lays out a 24-unit row grid: three header rows from TitleEnd, a label row, then one row per
    ''' day of the month.
    ''' </summary>
    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        StandardFont = Fonts(enStandardFont.Tekst10)

        Dim Kolumny() As Integer
        Dim SzerTabDzien As Integer

        Dim D As Integer
        Dim d1 As Integer

        Dim Tytul() As String = New String() {"Lista obecności za " & prt_Mies & "/" & prt_rok, _
        "dla: " & Parameters("groupidname", "")}

        g.DrawLine(Pens.DarkBlue, 0, 0, Me.PageWidth, 0)

        Title(g, Tytul, 10)

        g.DrawLine(Pens.DarkBlue, 0, 60, Me.PageWidth, 60)
        Dim TitleEnd As Integer = 65


        'tworzenie Tabeli
        SzerTabDzien = 200

        ' Column edges are 0, 30, 90, 290, 350 and 550: day number, start hour, signature, end
        ' hour, signature.
        ReDim Kolumny(5)

        Kolumny(0) = 0
        Kolumny(1) = 30
        Kolumny(2) = Kolumny(1) + 60
        Kolumny(3) = Kolumny(2) + SzerTabDzien
        Kolumny(4) = Kolumny(3) + 60
        Kolumny(5) = Kolumny(4) + SzerTabDzien

        SzerokoscTabeli = Kolumny(5)


        g.DrawLine(Pens.Black, Kolumny(0), TitleEnd, Kolumny(5), TitleEnd)
        Me.DrawString(g, "Dz.", Kolumny(0), TitleEnd + 0, HorizontalAlignment.Left)

        ' Bottom edge of the three-row header, which holds the employee's name, first name and
        ' employment line.
        g.DrawLine(Pens.Black, Kolumny(1), TitleEnd + 24 * 3, Kolumny(5), TitleEnd + 24 * 3)

        'pierwszy wiersz
        g.DrawLine(Pens.Black, Kolumny(0), TitleEnd + 24 * 3, Kolumny(5), TitleEnd + 24 * 3)

        D = DateTime.DaysInMonth(prt_rok, prt_Mies)

        ' Day d1's number and its top line share y = TitleEnd + 24*(3+d1), so day 1 starts at 161,
        ' directly under the label row.
        For d1 = 1 To D
            g.DrawLine(Pens.Black, Kolumny(0), TitleEnd + 24 * (3 + d1), Kolumny(5), TitleEnd + 24 * (3 + d1))
            Me.DrawString(g, d1, Kolumny(0) + 30 / 2, TitleEnd + 24 * (3 + d1), HorizontalAlignment.Center)
        Next d1
        ' After the loop d1 is D+1, so this closes the last day row at TitleEnd+24*(D+4); for a
        ' 29-day month that is 857.
        g.DrawLine(Pens.Black, Kolumny(0), TitleEnd + 24 * (3 + d1), Kolumny(5), TitleEnd + 24 * (3 + d1))

        ' Runs over all six column edges, 0 through 5.
        For d1 = 0 To 2 * 2 + 1
            Select Case d1
                ' Inner edges 2–4 start below the header, so the name block spans columns 1 to 5
                ' as one merged cell.
                Case 2, 3, 4 'tylko stempile
                    g.DrawLine(Pens.Black, Kolumny(d1), TitleEnd + 24 * 3, Kolumny(d1), TitleEnd + 24 * (3 + D + 1))
                Case Else
                    g.DrawLine(Pens.Black, Kolumny(d1), TitleEnd, Kolumny(d1), TitleEnd + 24 * (3 + D + 1))

            End Select
        Next d1


        Dim godzODx As String
        Dim godzDOx As String

        godzODx = Parameters("godzinaod", "")
        godzDOx = Parameters("godzinado", "")

        ' Handles a single employee per page; the check stops an out-of-range row when
        ' CurrentDetail passes the last employee.
        For f1 As Integer = 0 To 0
            If CurrentDetail + f1 > prt_dt.Rows.Count - 1 Then
                Exit For
            End If

            PracID = prt_dt.Rows(CurrentDetail + f1)(0)

            Dim Prac As New Logic.Kadry.cPracownik(PracID)

            Dim PrKalID As Long 'Kalendarz pracownika ID
            ' A calendar ID of 0 or less skips the free-day test below, so every day then falls
            ' through to the vacation or default-hours branches.
            PrKalID = CzasPracyLogic.GetPracKalId(PracID)

            _Nr = CurrentDetail + f1 + 1

            Me.DrawString(g, _Nr & " " & Prac.Nazwisko, Kolumny(3), TitleEnd + 5, HorizontalAlignment.Center)
            Me.DrawString(g, Prac.Imie, Kolumny(3), TitleEnd + 24 * 1, HorizontalAlignment.Center)
            Me.DrawString(g, "Zatr.:" & Prac.DataZatrudnienia & ", etat:" & Prac.WymiarEtatuString, Fonts(enStandardFont.Tekst8), Kolumny(3), TitleEnd + 24 * 2, HorizontalAlignment.Center)

            Me.DrawString(g, "od godz.", Fonts(enStandardFont.Tekst8), Kolumny(1) + 60 / 2, TitleEnd + 24 * 3, HorizontalAlignment.Center)
            Me.DrawString(g, "podpis", Fonts(enStandardFont.Tekst8), Kolumny(2) + SzerTabDzien / 2, TitleEnd + 24 * 3, HorizontalAlignment.Center)
            Me.DrawString(g, "do godz.", Fonts(enStandardFont.Tekst8), Kolumny(3) + 60 / 2, TitleEnd + 24 * 3, HorizontalAlignment.Center)
            Me.DrawString(g, "podpis", Fonts(enStandardFont.Tekst8), Kolumny(4) + SzerTabDzien / 2, TitleEnd + 24 * 3, HorizontalAlignment.Center)

            Dim znak As Char
            Dim godziny() As Integer


            For d1 = 1 To D
                If PrKalID > 0 AndAlso CzasPracyLogic.IsDayFree(PrKalID, DateSerial(prt_rok, prt_Mies, d1)) Then

                    ' With Monday as the first day, Weekday returns 6 for Saturday; any other free
                    ' day (Sunday or holiday) takes the '=' branch.
                    If Weekday(DateSerial(prt_rok, prt_Mies, d1), vbMonday) = 6 Then
                        znak = "-"
                        ' Counts of filler characters: the first is used in the narrow hour
                        ' columns, the second in the wide signature columns.
                        godziny = New Integer() {6, 10}
                    Else
                        znak = "="
                        godziny = New Integer() {4, 6}
                    End If

                    Me.DrawString(g, StrDup(godziny(0), znak), Kolumny(1) + 60 / 2, TitleEnd + 24 * (3 + d1), HorizontalAlignment.Center)
                    Me.DrawString(g, StrDup(godziny(1), znak), Kolumny(2) + SzerTabDzien / 2, TitleEnd + 24 * (3 + d1), HorizontalAlignment.Center)
                    Me.DrawString(g, StrDup(godziny(0), znak), Kolumny(3) + 60 / 2, TitleEnd + 24 * (3 + d1), HorizontalAlignment.Center)
                    Me.DrawString(g, StrDup(godziny(1), znak), Kolumny(4) + SzerTabDzien / 2, TitleEnd + 24 * (3 + d1), HorizontalAlignment.Center)

                ElseIf CzasPracyLogic.isNieobecnosciwDniu(PracID, DateSerial(prt_rok, prt_Mies, d1), CzasPracy.enNieobecnosciTypy.Urlop_wypoczynkowy) Then
                    ' Left-aligned from x=60 so the text runs across the signature column instead
                    ' of being centred in a 60-wide cell.
                    Me.DrawString(g, "Urlop wypoczynkowy", Kolumny(1) + 60 / 2, TitleEnd + 24 * (3 + d1), HorizontalAlignment.Left)
                Else
                    ' Only the hour columns are filled here; the signature columns stay blank.
                    Me.DrawString(g, godzODx, Kolumny(1) + 60 / 2, TitleEnd + 24 * (3 + d1), HorizontalAlignment.Center)
                    Me.DrawString(g, godzDOx, Kolumny(3) + 60 / 2, TitleEnd + 24 * (3 + d1), HorizontalAlignment.Center)

                End If
            Next


        Next f1

        ' Placed one row below the grid's bottom line (TitleEnd+24*(D+4)).
        Me.DrawString(g, "Legenda: '-' soboty; '=' niedziele i święta.", 0, TitleEnd + (D + 5) * 24, HorizontalAlignment.Left)

        ' Moves to the next employee for the next page; this must match the single f1 iteration
        ' above.
        CurrentDetail = CurrentDetail + 1

    End Sub
#End Region 'Main

End Class
