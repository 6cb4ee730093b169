''' <summary>
''' Prints the employment status report for the date in the "data" parameter: a title band between
''' two dark-blue rules, then four numbered framed blocks drawn top to bottom in PrintDetail.
''' Headcount, full- and part-time, apprentice and hiring/leaving figures come from one
''' GetZatrudnienie call. Leave figures come from GetZatrudnienieNieobecnosci and the per-department
''' table from ZatrudnienieWDzialach, all through the shared LogicKadry instance. Every block shares
''' the running y with small fixed gaps between blocks, so changing one row's height or order shifts
''' everything below it.
''' </summary>
Public Class prKadryStanZatrudnienia : Inherits prHF_firma_Base
    Protected Empty As Boolean = True
    ''' <summary>
    ''' Shared Kadry logic object; PrintDetail issues all three of its queries through it.
    ''' </summary>
    Protected LogicKadry As New Logic.Kadry

    Public Sub New()
        MyBase.New()
        ' Enlarges the title band to 90 so both title lines fit; PrintTitle draws its closing rule
        ' 10 units above this height, at 80.
        _sHeights(enSections.Title) = 90
        DocumentName = "Stan zatrudnienia"
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)

        ' The parameter is read here without a default and in PrintDetail with an empty default;
        ' both parse it with CDate, so title and body show the same day.
        Dim Data As DateTime = CDate(Parameters("data"))
        Dim st() As String = {"RAPORT  ZATRUDNIENIA", "Stan na dzień: " & Data}
        Title(g, st)

        g.DrawLine(Pens.DarkBlue, 0, _sHeights(enSections.Title) - 10, PageWidth, _sHeights(enSections.Title) - 10)


    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        Dim Data As DateTime = CDate(Parameters("data", ""))
        ' Column edges for label/value pairs: each pair uses three consecutive entries (label from
        ' the first to the second, value from the second to the third), so a row's three pairs
        ' span 0-180-240, 240-420-470 and 470-650-700; 700 is also the frame width.
        Dim szerokosci() As Integer = {0, 180, 240, 420, 470, 650, 700}
        Dim Zatrudnienie As Logic.Kadry.structZatrudnienie = LogicKadry.GetZatrudnienie(Data, False, False)

        Dim y As Integer
        ' Block 1 reserves seven rows; each row below draws its cells at the current y and calls
        ' RamkaAddWysokosc(y) before the next row starts.
        RamkiGrupujace(g, 1, "ZATRUDNIENIE OGÓŁEM", y, enRamkiIloscWierszy.Wiersze7, szerokosci(6))
        RamkaPodwojna(g, "Etaty", Zatrudnienie.Etaty, szerokosci(0), szerokosci(1), szerokosci(2), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)
        RamkaPodwojna(g, "Osoby", Zatrudnienie.Osoby, szerokosci(0), szerokosci(1), szerokosci(2), y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Mężczyźni", Zatrudnienie.OsobyMezczyzni, szerokosci(2), szerokosci(3), szerokosci(4), y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Kobiety", Zatrudnienie.OsobyKobiety, szerokosci(4), szerokosci(5), szerokosci(6), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)
        RamkaPodwojna(g, "Pełnozatrudnieni", Zatrudnienie.Pelnozatrudnieni, szerokosci(0), szerokosci(1), szerokosci(2), y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Mężczyźni", Zatrudnienie.PelnozatrudnieniMezczyzni, szerokosci(2), szerokosci(3), szerokosci(4), y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Kobiety", Zatrudnienie.PelnozatrudnieniKobiety, szerokosci(4), szerokosci(5), szerokosci(6), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)
        RamkaPodwojna(g, "Niepełnozatrudnieni", Zatrudnienie.NiePelnozatrudnieni, szerokosci(0), szerokosci(1), szerokosci(2), y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Mężczyźni", Zatrudnienie.NiePelnozatrudnieniMezczyzni, szerokosci(2), szerokosci(3), szerokosci(4), y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Kobiety", Zatrudnienie.NiePelnozatrudnieniKobiety, szerokosci(4), szerokosci(5), szerokosci(6), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)
        RamkaPodwojna(g, "W tym uczniowie", Zatrudnienie.Uczniowie, szerokosci(0), szerokosci(1), szerokosci(2), y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Mężczyźni", Zatrudnienie.UczniowieMezczyzni, szerokosci(2), szerokosci(3), szerokosci(4), y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Kobiety", Zatrudnienie.UczniowieKobiety, szerokosci(4), szerokosci(5), szerokosci(6), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)
        ' The long label spans entries 0 to 5, leaving its value in the 650-700 cell, the same
        ' cell as the women column above.
        RamkaPodwojna(g, "w tym osoby zatrudnione na czas nieokreslony", Zatrudnienie.OsobyNaCzasNIeokreslony, szerokosci(0), szerokosci(5), szerokosci(6), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)

        y += 5

        Dim Nieobecnosci As Logic.Kadry.structZatrudnienieNieobecnosci = LogicKadry.GetZatrudnienieNieobecnosci(Data)
        ' Boundaries for the leave and department tables: a 0-500 label column and two 100-wide
        ' number columns, closing at 700 like the first block.
        Dim szerokosciTab2 = {0, 500, 600, 700}
        RamkiGrupujace(g, 2, "Urlopy", y, enRamkiIloscWierszy.Wiersze4, szerokosci(6))
        RamkaPojedyncza(g, "Rodzaj urlopu", szerokosciTab2(0), szerokosciTab2(1), y, enWypelnienie.Lekkie)
        RamkaPojedyncza(g, "Osoby", szerokosciTab2(1), szerokosciTab2(2), y, enWypelnienie.Lekkie)
        RamkaPojedyncza(g, "Etaty", szerokosciTab2(2), szerokosciTab2(3), y, enWypelnienie.Lekkie)
        RamkaAddWysokosc(y)
        RamkaPojedyncza(g, "osoby na urlopie wychowawczym", szerokosciTab2(0), szerokosciTab2(1), y, enWypelnienie.Lekkie)
        RamkaPojedyncza(g, enStandardFont.Tekst8B, Nieobecnosci.OsobyNaWychowawczym.ToString, szerokosciTab2(1), szerokosciTab2(2), y, enWypelnienie.Brak)
        RamkaPojedyncza(g, enStandardFont.Tekst8B, Nieobecnosci.OsobyNaWychowawczymEtaty, szerokosciTab2(2), szerokosciTab2(3), y, enWypelnienie.Brak)
        RamkaAddWysokosc(y)
        RamkaPojedyncza(g, "osoby na urlopie bezpłatnym", szerokosciTab2(0), szerokosciTab2(1), y, enWypelnienie.Lekkie)
        RamkaPojedyncza(g, enStandardFont.Tekst8B, Nieobecnosci.OsobyNaBezplatnym, szerokosciTab2(1), szerokosciTab2(2), y, enWypelnienie.Brak)
        RamkaPojedyncza(g, enStandardFont.Tekst8B, Nieobecnosci.OsobyNaBezplatnymEtaty, szerokosciTab2(2), szerokosciTab2(3), y, enWypelnienie.Brak)
        RamkaAddWysokosc(y)

        y += 5

        ' TempY keeps the block's top so the left label frame can be drawn after the table, once
        ' its row count is known.
        Dim TempY As Integer = y
        RamkaGrupujacaGorna(g, "ZATRUDNIENIE W DZIAŁACH", y, szerokosci(6), HorizontalAlignment.Left)
        Dim iloscWierszy As Integer = 0
        Dim Naglowki() As String = {"Grupa", "Osoby", "Etaty"}
        Dim dtDzialy As DataTable = LogicKadry.ZatrudnienieWDzialach(Data, False, False)
        RamkaTabela(g, Naglowki, szerokosciTab2, Nothing, dtDzialy, 23, y, Nothing)
        ' Frame height counts the header row plus one row per department, at 19 units each; for 4
        ' departments that is 5 * 19 = 95.
        iloscWierszy = dtDzialy.Rows.Count + 1
        RamkaGrupujacaLewa(g, 3, TempY, iloscWierszy * 19)

        y += 5

        ' Month is not zero-padded, so March renders as 3, a dash and the year; the counts below
        ' reuse the Zatrudnienie fetched at the start.
        RamkiGrupujace(g, 4, "ROTACJA ZATRUDNIENIA W " & Data.Month & "-" & Data.Year, y, enRamkiIloscWierszy.Wiersze3, szerokosci(6))
        RamkaPodwojna(g, "Przyjęci w roku", Zatrudnienie.PrzyjeciwRoku, szerokosci(0), szerokosci(1), szerokosci(2), y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Zwolnieni w roku", Zatrudnienie.ZwolnieniwRoku, szerokosci(2), szerokosci(3), szerokosci(4), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)
        RamkaPodwojna(g, "Przyjęci w miesiącu", Zatrudnienie.PrzyjeciwMiesiacu, szerokosci(0), szerokosci(1), szerokosci(2), y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Zwolnieni w miesiącu", Zatrudnienie.ZwolnieniwMiesiacu, szerokosci(2), szerokosci(3), szerokosci(4), y, HorizontalAlignment.Left)
        RamkaAddWysokosc(y)

        y += 10

        DrawString(g, "UWAGA: W liczbie zatrudnionych uwzględniane są osoby na urlopie wychowawczym", Fonts(enStandardFont.Tekst8), 0, y, HorizontalAlignment.Left)
        DrawString(g, "Raport uwzględnia osoby o typie 'Uczeń'", Fonts(enStandardFont.Tekst8), 0, y, HorizontalAlignment.Left)

    End Sub

End Class
