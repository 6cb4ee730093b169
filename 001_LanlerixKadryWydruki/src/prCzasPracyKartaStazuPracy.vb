' Prints a one-page seniority card for the employee given by "pracid", with the year from "rok" in
' the title. PrintTitle frames a two-line title between dark blue rules. PrintDetail then draws
' the personal-data block and six groups of framed boxes, all filled from one cPracownik and its
' Staz figures, and ends with a signature field. A single running vertical offset, ww, carries the
' layout down the page: each group starts at ww, RamkaAddWysokosc moves it past a row, and fixed
' gaps separate the groups.
Imports Lanlerix.Kadry
Public Class prCzasPracyKartaStazuPracy
    Inherits prHF_firma_Base
    Dim LogicCzasPracy As New Logic.CzasPracy
    Dim LogicKadry As New Logic.Kadry

    Public Sub New()
        MyBase.New()
        DocumentName = "Karta stażu pracy"

    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"pracid", "rok"}
    End Function

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)

        MyBase.PrintTitle(g)
        Dim rok As Integer = Parameters("rok")
        'Title
        Dim sTitles() As String = New String() _
                                    {"Karta stażu pracy pracownika", _
                                     "na rok " & rok}
        g.DrawLine(System.Drawing.Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, sTitles)
        ' The lower rule sits at the Title section height read through the class indexer, so it
        ' follows whatever height the base class gives that section.
        g.DrawLine(System.Drawing.Pens.DarkBlue, 0, Me(Lanlerix.Kadry.Wydruki.Print.enSections.Title), PageWidth, Me(Lanlerix.Kadry.Wydruki.Print.enSections.Title))

    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        ' ww starts 20 below the section top. The personal block is drawn there and a fixed 40 is
        ' added after it, so the block's real height is never measured.
        Dim ww As Integer = 20

        'Header
        Dim PracID As Int64 = Parameters("pracid")
        Dim rok As Integer = Parameters("rok")
        Dim W As Integer


        KadryPracownik(g, PracID, ww, 0, "DANE OSOBY")

        ww = ww + 40

        ' The employee is loaded once here, and every value below, including all the seniority
        ' parts, comes from this object.
        Dim p As New Logic.Kadry.cPracownik(PracID)


        ' Seven grid positions 100 apart. Each box takes three consecutive positions, so three
        ' boxes fill one 600-wide row, and the first group, Cols(3) wide, holds one box per row.
        Dim Cols() As Integer = {0, 100, 200, 300, 400, 500, 600}

        W = ww
        RamkiGrupujace(g, 1, "Zatrudnienie/wiek", ww, enRamkiIloscWierszy.Wiersze3, Cols(3))
        RamkaPodwojna(g, "Zatrudniony od", p.DataZatrudnienia, Cols(0), Cols(2), Cols(3), ww, HorizontalAlignment.Left)
        RamkaAddWysokosc(ww)
        ' Completed years: one is taken off while this year's birthday has not yet come. Age is
        ' taken at today's date, not at "rok".
        Me.RamkaPodwojna(g, "Wiek", WiekWDniu(p.DataUrodzenia, Date.Now.Date), Cols(0), Cols(2), Cols(3), ww, HorizontalAlignment.Left)
        RamkaAddWysokosc(ww)

        ww = ww + 10
        ' Each seniority group shows years, months and days side by side in one row, so a single
        ' RamkaAddWysokosc follows the three boxes.
        RamkiGrupujace(g, 2, "Staż pracy w firmie", ww, enRamkiIloscWierszy.Wiersze2, Cols(6))
        Me.RamkaPodwojna(g, "Lat", p.Staz.FirmaLat, Cols(0), Cols(1), Cols(2), ww, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Miesięcy", p.Staz.FirmaMiesiecy, Cols(2), Cols(3), Cols(4), ww, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Dni", p.Staz.FirmaDni, Cols(4), Cols(5), Cols(6), ww, HorizontalAlignment.Left)
        RamkaAddWysokosc(ww)

        ww = ww + 10
        RamkiGrupujace(g, 3, "Staż pracy ogółem", ww, enRamkiIloscWierszy.Wiersze2, Cols(6))
        Me.RamkaPodwojna(g, "Lat", p.Staz.Lat, Cols(0), Cols(1), Cols(2), ww, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Miesięcy", p.Staz.Miesiecy, Cols(2), Cols(3), Cols(4), ww, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Dni", p.Staz.Dni, Cols(4), Cols(5), Cols(6), ww, HorizontalAlignment.Left)
        RamkaAddWysokosc(ww)

        ww = ww + 10
        RamkiGrupujace(g, 4, "Staż - inne", ww, enRamkiIloscWierszy.Wiersze2, Cols(6))
        Me.RamkaPodwojna(g, "W szkole", p.Staz.SzkolaOkres, Cols(0), Cols(1), Cols(2), ww, HorizontalAlignment.Left)
        RamkaAddWysokosc(ww)

        ww = ww + 10
        RamkiGrupujace(g, 5, "Staż branżowy", ww, enRamkiIloscWierszy.Wiersze2, Cols(6))
        Me.RamkaPodwojna(g, "Lat", p.Staz.BranzowyLat, Cols(0), Cols(1), Cols(2), ww, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Miesięcy", p.Staz.BranzowyMiesiecy, Cols(2), Cols(3), Cols(4), ww, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Dni", p.Staz.BranzowyDni, Cols(4), Cols(5), Cols(6), ww, HorizontalAlignment.Left)
        RamkaAddWysokosc(ww)

        ww = ww + 10
        RamkiGrupujace(g, 6, "Staż branżowy razem", ww, enRamkiIloscWierszy.Wiersze2, Cols(6))
        Me.RamkaPodwojna(g, "Lat", p.Staz.BranzowyRazemLat, Cols(0), Cols(1), Cols(2), ww, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Miesięcy", p.Staz.BranzowyRazemMiesiecy, Cols(2), Cols(3), Cols(4), ww, HorizontalAlignment.Left)
        Me.RamkaPodwojna(g, "Dni", p.Staz.BranzowyRazemDni, Cols(4), Cols(5), Cols(6), ww, HorizontalAlignment.Left)
        RamkaAddWysokosc(ww)


        ' A larger gap of 80 leaves room above the signature field.
        ww = ww + 80
        Podpisy(g, "Podpis osoby upoważnionej", ww, 0, 50)


    End Sub

    ''' <summary>
    ''' DateDiff with DateInterval.Year counts crossed year boundaries rather than whole years, so
    ''' the result is lowered by one when the birthday moved forward that many years still falls
    ''' after the given day. Example: born 15 June and checked on 1 March 24 calendar years later,
    ''' DateDiff gives 24, but the moved birthday is in June, after March, so the result is 23. For
    ''' a 29 February birth, AddYears lands on 28 February in common years, so the year counts from
    ''' that day.
    ''' </summary>
    Friend Shared Function WiekWDniu(ByVal urodzony As Date, ByVal dzien As Date) As Integer
        Dim lat As Integer = CInt(DateDiff(DateInterval.Year, urodzony, dzien))
        If urodzony.AddYears(lat) > dzien Then lat = lat - 1
        Return lat
    End Function
End Class
