' Prints a one-page sheet of one employee's benefit days for a year. Init reads "pracid" and
' "rok", loads the totals into Zas, and stops printing when there are none. PrintTitle draws the
' title between two blue rules. PrintDetail draws the employee's personal data, a framed block
' with six benefit categories, and a signature line. The fields set in Init are what PrintDetail
' reads, so Init must run first.
Imports Lanlerix.Kadry.Logic.CzasPracy

Public Class prDniZasilkowePrac
    Inherits prHF_firma_Base

    Private LogicCzasPracy As New Logic.CzasPracy
    ''' <summary>
    ''' Zas holds the totals loaded once in Init. PrintDetail reads only its category fields, and
    ''' Init reads its SaDniZasilkowe flag.
    ''' </summary>
    Private Zas As Logic.CzasPracy.structDniZasilkowe
    Private PracID As Long
    Private Rok As Integer

    Public Sub New()
        MyBase.New()
        DocumentName = "Dni zasilkowe"
    End Sub

    Public Overrides Sub Init()

        MyBase.Init()

        PracID = Parameters("pracid")
        Rok = Parameters("rok")
        Zas = LogicCzasPracy.DniZasilkowe(PracID, Rok)

        ' With no benefit days in the year, printing stops in Init, so no sheet is produced for
        ' this employee; a single print says so.
        If Not Zas.SaDniZasilkowe Then
            ' The message box appears only for a single-employee print; group prints skip this
            ' employee silently.
            If Not WydrukGrupowy Then MsgBox("Nie znaleziono danych spełniających wymagane kryteria", MsgBoxStyle.Information, "Brak danych")
            StopPrinting = True
            Exit Sub
        End If

    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"pracid", "rok"}
    End Function

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        ' This local re-reads the year from Parameters and hides the field of the same name within
        ' this method.
        Dim Rok As Integer = Parameters("rok")
        Dim ReportHeaders As String() = {"Dni zasiłkowe pracownika", "na rok " & Rok}

        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, ReportHeaders)
        ' The lower rule is drawn at the height the base class gives the Title section, so the
        ' title sits inside that section.
        g.DrawLine(Pens.DarkBlue, 0, Me(Print.enSections.Title), PageWidth, Me(Print.enSections.Title))
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        Dim Top As Integer
        Dim i As Integer
        Dim ColsWidth() As Integer

        Top = 20
        ' The personal-data block starts 20 px down, and the benefit frame starts 40 px below
        ' that.
        KadryPracownik(g, PracID, Top, 0, "DANE OSOBY")

        Top = Top + 40

        ' Labels occupy 0–300 and values 300–400. Edge 2 (400) is also the width of the grouping
        ' frame.
        ColsWidth = New Integer() {0, 300, 400, 500, 600}

        i = Top
        RamkiGrupujace(g, 1, "DANE O ZASIŁKACH (dni)", Top, Print.enRamkiIloscWierszy.Wiersze7, ColsWidth(2))
        ' Each RamkaAddWysokosc call receives Top before the next category is drawn at Top. The
        ' six rows appear in the order listed, not the order of the list report's columns.
        RamkaPodwojna(g, "Chorobowe (wyn)", Zas.ChoroboweW, ColsWidth(0), ColsWidth(1), ColsWidth(2), Top, HorizontalAlignment.Left)
        RamkaAddWysokosc(Top)

        RamkaPodwojna(g, "Chorobowe (zas)", Zas.ChoroboweZ, ColsWidth(0), ColsWidth(1), ColsWidth(2), Top, HorizontalAlignment.Left)
        RamkaAddWysokosc(Top)

        RamkaPodwojna(g, "Macierzyńskie", Zas.Macierzynskie, ColsWidth(0), ColsWidth(1), ColsWidth(2), Top, HorizontalAlignment.Left)
        RamkaAddWysokosc(Top)

        RamkaPodwojna(g, "Opiekuńcze", Zas.Opiekuncze, ColsWidth(0), ColsWidth(1), ColsWidth(2), Top, HorizontalAlignment.Left)
        RamkaAddWysokosc(Top)

        RamkaPodwojna(g, "Rehabilitacyjne", Zas.Rehabilitacyjne, ColsWidth(0), ColsWidth(1), ColsWidth(2), Top, HorizontalAlignment.Left)
        RamkaAddWysokosc(Top)

        RamkaPodwojna(g, "Wychowawcze", Zas.Wychowawcze, ColsWidth(0), ColsWidth(1), ColsWidth(2), Top, HorizontalAlignment.Left)
        RamkaAddWysokosc(Top)


        ' The signature is placed 80 px below the last category row.
        Top = Top + 80
        Podpisy(g, "Podpis osoby upoważnionej", Top, 0, 50)


    End Sub




End Class
