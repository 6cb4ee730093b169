' Prints a one-page card of a single employee's professional rights, taken from the "pracid"
' parameter. The title is drawn between two dark blue rules. The detail section then stacks a
' personal-data block and three numbered framed groups down the page, tracking the vertical
' position in StartY: rights, ID card, and department.
Imports System.Drawing


Public Class prKadryKartaUprawnien
    Inherits prHF_firma_Base

    Private LogicKadry As Kadry.Logic.Kadry = New Kadry.Logic.Kadry

    Sub New()
        DocumentName = "Karta uprawnień"
    End Sub

    Protected Overrides Sub PrintTitle(g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)
        Dim Rok As Integer = Parameters("rok")
        Dim NazwaWydruku() As String = {"Karta uprawnień pracownika"}
        ' The title is enclosed between a rule at the page top and a rule at the bottom edge of
        ' the title section, whose height comes from Me(enSections.Title).
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Title(g, NazwaWydruku, 10)
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title), PageWidth, Me(enSections.Title))
    End Sub

    Protected Overrides Sub PrintDetail(g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)
        Dim PracID As Int64 = Parameters("pracid")

        Dim StartY As Integer
        StartY = 20

        ' The person block begins at y 20, and 40 units are then added before the first group.
        KadryPracownik(g, PracID, StartY, 0, "DANE OSOBY")
        StartY += 40

        Dim p As Logic.Kadry.cPracownik
        p = New Logic.Kadry.cPracownik(PracID)

        Dim ww As Integer
        ' These are column x boundaries: a label goes in 0–150 or 300–450 and its value in 150–300
        ' or 450–600, and swO(4) = 600 is the full frame width.
        Dim swO() As Integer = (New Integer() {0, 150, 300, 450, 600})
        ww = StartY
        RamkiGrupujace(g, 1, "Uprawnienia", StartY, enRamkiIloscWierszy.Wiersze3, swO(4))
        RamkaPodwojna(g, "Numer", p.Field("numerprawozawodu"), swO(0), swO(2), swO(4), StartY)
        RamkaAddWysokosc(StartY)
        RamkaPodwojna(g, "Data ważności", p.Field("dataprawozawodu"), swO(0), swO(2), swO(4), StartY)
        RamkaAddWysokosc(StartY)

        ' Leaves a 10-unit gap between consecutive groups.
        StartY += 10
        RamkiGrupujace(g, 2, "Legitymacja", StartY, enRamkiIloscWierszy.Wiersze3, swO(4))
        RamkaPodwojna(g, "Numer", p.Field("legitymacja_numer"), swO(0), swO(2), swO(4), StartY)
        RamkaAddWysokosc(StartY)
        ' Two label/value pairs share one row here: the issue date fills 0–300 and the expiry date
        ' fills 300–600.
        RamkaPodwojna(g, "Data wydania", p.Field("legitymacja_datawydania"), swO(0), swO(1), swO(2), StartY)
        RamkaPodwojna(g, "Data ważności", p.Field("legitymacja_datawaznosci"), swO(2), swO(3), swO(4), StartY)
        RamkaAddWysokosc(StartY)

        StartY += 10
        RamkiGrupujace(g, 3, "Dział", StartY, enRamkiIloscWierszy.Wiersze2, swO(4))
        RamkaPojedyncza(g, p.DzialPracownikaName, swO(0), swO(4), StartY)
        RamkaAddWysokosc(StartY)

    End Sub


End Class
