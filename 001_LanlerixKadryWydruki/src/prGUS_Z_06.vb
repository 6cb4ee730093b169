' Draws a two-page statistical report on employment, wages and working time for one year. Init
' reads the year from the "rok" parameter into _rok, and every query uses it; if Init has not run,
' _rok stays 0. The constructor fixes the page count at two and reserves a 90-unit title band,
' which PrintTitle fills. PrintDetail chooses its content from CurrentPage. Page 1 builds four
' framed groups from averaged employment, summed pay components, attendance hours, absence times
' and the headcount on the year's last day. Page 2 compares the previous year's closing full-time
' headcount with hires and departures during the year.
#Region "Imports"
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry.Wydruki.Print
Imports Lanlerix.Common.Formating
Imports Lanlerix.Common

#End Region

''' <summary>
''' Section, Parameters, CurrentPage, PageWidth and the Ramka/Title drawing helpers used here are
''' not declared in this class, so they come from the base type.
''' </summary>
Public Class prGUS_Z_06
    Inherits prHF_firma_Base

    ''' <summary>
    ''' Created once with the report, so both pages share this one instance for averages, headcount
    ''' snapshots and hire and departure counts.
    ''' </summary>
    Protected LogicKadry As New Logic.Kadry

    ''' <summary>
    ''' Report year, written only by Init and read by every data call on both pages.
    ''' </summary>
    Private _rok As Integer

    ''' <summary>
    ''' Fixes layout and paging before anything is printed; the year is not available yet and is
    ''' read later in Init.
    ''' </summary>
    Public Sub New()
        ' Title band height of 90; PrintTitle draws its lower rule at this value minus 10, so the
        ' rule follows if the band is resized.
        Me.Section(enSections.Title) = 90
        Me.DocumentName = "GUS Z-06"
        ' A fixed page count of 2 matches the two Case branches in PrintDetail; adding a page
        ' needs both a larger MaxPage and a new Case.
        Me.CalculatePagesMode = enCalculatePagesMode.Fixed
        Me.MaxPage = 2
    End Sub

    ''' <summary>
    ''' Copies the year parameter into _rok before any page is drawn.
    ''' </summary>
    Public Overrides Sub Init()
        ' CInt throws InvalidCastException when the parameter text is not numeric, so a bad year
        ' stops the report here rather than while drawing.
        _rok = CInt(Me.Parameters("rok", ""))
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        ' The base title is drawn first, and the rules and text below are painted over it.
        MyBase.PrintTitle(g)

        ' Top rule across the full page width at y = 0.
        g.DrawLine(Pens.DarkBlue, 0, 0, Me.PageWidth, 0)

        Dim tab() As String

        ' Two title lines: the fixed heading, then "Stan na: " joined with & to _rok, which turns
        ' the Integer year into text.
        tab = New String() _
                              {"RAPORT DO GUS Z-06", _
                               "Stan na: " & _rok}
        Me.Title(g, tab, 10)

        ' Lower rule at Section(Title) − 10, which is 90 − 10 = 80 with the constructor's value,
        ' so it stays inside the reserved title band.
        g.DrawLine(Pens.DarkBlue, 0, Me.Section(enSections.Title) - 10, Me.PageWidth, Me.Section(enSections.Title) - 10)
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        ' Base detail drawing runs first; the Select below adds only this report's frames.
        MyBase.PrintDetail(g)


        ' Column boundaries: 0–400 for the label, 400–550 for the first value and 550–700 for the
        ' second. Single-value rows stretch the label from x(0) to x(2), 550 wide, and put the
        ' number in 550–700. x(3) = 700 is also the width handed to each group frame.
        Dim x() As Integer = New Integer() {0, 400, 550, 700}

        ' Vertical cursor, starting at VB's default of 0 on every call. Each frame helper receives
        ' it, and the only direct changes here are the 5-unit gaps between groups.
        Dim pointer As Integer

        ' Only pages 1 and 2 have content; any other CurrentPage value gets only the base detail.
        Select Case Me.CurrentPage
            Case 1
                ' Group 1 frame. The row-count enum is chosen here, separately from the rows drawn
                ' below, so adding or removing a row does not change it.
                RamkiGrupujace(g, 1, "Zatrudnienie i wynagrodzenia", pointer, enRamkiIloscWierszy.Wiersze7, x(3))
                ' Header cells use the Lekkie fill, and data cells below use Brak; label and
                ' number cells differ only by this argument.
                RamkaPojedyncza(g, "Wyszczególnienie", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, "L. Zatrudnionych", x(1), x(2), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, "Wyn.brutto", (x(2)), x(3), pointer, enWypelnienie.Lekkie)
                ' Every row ends with this call on the shared cursor before the next row's cells
                ' are drawn.
                RamkaAddWysokosc(pointer)

                ' Yearly average employment. The four boolean arguments are the only difference
                ' between the three rows (True,True,False,False here; True,False,False,True and
                ' True,False,True,False below). Only the Etaty field is printed.
                Dim sr As Logic.Kadry.structZatrudnienie = Me.LogicKadry.SrednieZatrudnienieNaROkSpec(_rok, True, True, False, False, 12, False)
                ' A pay calculator created on each page-1 draw. Every amount below uses the same
                ' year, months 1 to 12, Okres type and whole-year options; only the group code and
                ' the component kind change.
                Dim placeLogic As New Place
                Dim kw As Decimal


                ' Gross pay for code -21, from which the next eleven lines subtract one Ekw kind
                ' each. For example, Brutto 100000, Ekw 3000, EkwOM 500 and the rest 0 give kw =
                ' 100000 − 3000 − 500 = 96500.
                kw = placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.Brutto, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")

                ' The same eleven subtractions, in the same order, recur for codes -22 and -20 and
                ' in the "Wynagrodzenia osobowe" row, so a new kind must be added to all four
                ' blocks for the rows to stay comparable.
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.Ekw, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwOM, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwZZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwNZZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwBZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwCh, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwMacierz, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwOjOpNZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.Ekw0, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwInne, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwPozostale, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")


                RamkaPojedyncza(g, "Ogółem", x(0), x(1), pointer, enWypelnienie.Lekkie)
                ' Headcount goes through FormatToDecimal, while every amount on the page goes
                ' through FormatToDecimalOneDigit.
                RamkaPojedyncza(g, FormatToDecimal(sr.Etaty), x(1), x(2), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(kw), x(2), x(3), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' sr is overwritten with a differently flagged average for the second row; only
                ' its Etaty field is read again.
                sr = Me.LogicKadry.SrednieZatrudnienieNaROkSpec(_rok, True, False, False, True, 12, False)

                ' kw restarts with =, not -=, so the previous row's total does not carry into code
                ' -22's amount.
                kw = placeLogic.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.Brutto, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.Ekw, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.EkwOM, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.EkwZZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.EkwNZZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.EkwBZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.EkwCh, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.EkwMacierz, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.EkwOjOpNZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.Ekw0, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.EkwInne, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-22, Place.enSkladnikiTraktujJako.EkwPozostale, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                RamkaPojedyncza(g, "Na stanowiskach robotniczych", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimal(sr.Etaty), x(1), x(2), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(kw), x(2), x(3), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' Third average, with the third flag pattern.
                sr = Me.LogicKadry.SrednieZatrudnienieNaROkSpec(_rok, True, False, True, False, 12, False)

                ' Same gross-minus-Ekw recipe, now for code -20, again restarting kw with =.
                kw = placeLogic.GetObliczonaKwotaExt(-20, Place.enSkladnikiTraktujJako.Brutto, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-20, Place.enSkladnikiTraktujJako.Ekw, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-20, Place.enSkladnikiTraktujJako.EkwOM, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-20, Place.enSkladnikiTraktujJako.EkwZZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-20, Place.enSkladnikiTraktujJako.EkwNZZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-20, Place.enSkladnikiTraktujJako.EkwBZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-20, Place.enSkladnikiTraktujJako.EkwCh, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-20, Place.enSkladnikiTraktujJako.EkwMacierz, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-20, Place.enSkladnikiTraktujJako.EkwOjOpNZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-20, Place.enSkladnikiTraktujJako.Ekw0, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-20, Place.enSkladnikiTraktujJako.EkwInne, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-20, Place.enSkladnikiTraktujJako.EkwPozostale, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                RamkaPojedyncza(g, "Uczniowie", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimal(sr.Etaty), x(1), x(2), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(kw), x(2), x(3), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' A single Brutto_ZUS amount for code -23, with no subtractions. The label spans
                ' x(0)–x(2), so this row has one value column.
                kw = placeLogic.GetObliczonaKwotaExt(-23, Place.enSkladnikiTraktujJako.Brutto_ZUS, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                RamkaPojedyncza(g, "Składki ZUS", x(0), x(2), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(kw), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' Tax row adds, rather than subtracts, PodatekDodatkowy to Podatek, both for code
                ' -21 only. For example, 8000 + 300 = 8300.
                kw = placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.Podatek, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw += placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.PodatekDodatkowy, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")


                RamkaPojedyncza(g, "Naliczony podatek", x(0), x(2), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(kw), x(2), x(3), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)


                ' 5-unit gap between group 1 and group 2.
                pointer += 5

                ' Group 2 lists pay components in two columns: a wide label from x(0) to x(2) and
                ' one amount.
                RamkiGrupujace(g, 2, "Składniki wynagrodzeń brutto", pointer, enRamkiIloscWierszy.Wiersze6, x(3))
                RamkaPojedyncza(g, "Wyszczególnienie", x(0), x(2), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, "Kwota", x(2), x(3), pointer, enWypelnienie.Lekkie)
                RamkaAddWysokosc(pointer)

                ' Same as the "Ogółem" row amount but with Honoraria also removed. For example,
                ' Brutto 100000, Honoraria 2000 and Ekw kinds totalling 3500 give 94500. The 2000
                ' reappears in the "Honoraria" row below.
                kw = placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.Brutto, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.Honoraria, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")

                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.Ekw, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwOM, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwZZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwNZZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwBZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwCh, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwMacierz, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwOjOpNZ, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.Ekw0, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwInne, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                kw -= placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.EkwPozostale, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")

                RamkaPojedyncza(g, "Wynagrodzenia osobowe", (x(0)), (x(2)), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(kw), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' Overtime pay is one component amount for code -21, taken as is.
                kw = placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.Nadgodziny, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")

                RamkaPojedyncza(g, "Wynagrodzenia za nadgodziny", x(0), x(2), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(kw), x(2), x(3), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                Dim placeUZ_UP As Place.structUmowaZlecenieWynagrodzenie
                ' Contract totals for code -1 over the whole year. The row shows all contract
                ' types minus the UmowaOUzlecenie type. For example, Wszystkie 20000 and
                ' UmowaOUzlecenie 5000 give 15000.
                placeUZ_UP = placeLogic.UZObliczoneGet(-1, _rok, 1, 12, Place.enUmowaZleceiaTyp.Wszystkie, Place.enSkladnikiWedlugTypu.Okres, "")
                kw = placeUZ_UP.Brutto

                placeUZ_UP = placeLogic.UZObliczoneGet(-1, _rok, 1, 12, Place.enUmowaZleceiaTyp.UmowaOUzlecenie, Place.enSkladnikiWedlugTypu.Okres, "")
                kw -= placeUZ_UP.Brutto
                RamkaPojedyncza(g, "Wynagrodzenia z umów zleceń (bezosobowe)", x(0), x(2), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(kw), x(2), x(3), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' The UmowaOUzlecenie total is fetched again here rather than reused from above.
                ' Honoraria = that total plus the code -21 Honoraria component. With the figures
                ' above, 5000 + 2000 = 7000.
                placeUZ_UP = placeLogic.UZObliczoneGet(-1, _rok, 1, 12, Place.enUmowaZleceiaTyp.UmowaOUzlecenie, Place.enSkladnikiWedlugTypu.Okres, "")
                kw = placeUZ_UP.Brutto
                kw += placeLogic.GetObliczonaKwotaExt(-21, Place.enSkladnikiTraktujJako.Honoraria, _rok, 1, 12, Place.enSkladnikiWedlugTypu.Okres, Place.enOkresTyp.CalyRok, False, 0, "")
                RamkaPojedyncza(g, "Honoraria", x(0), x(2), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(kw), x(2), x(3), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)
                ' 5-unit gap before the working-time group.
                pointer += 5
                ' Group 3 has two value columns whose headers are "Ogółem" and "st. robotnicze".
                ' Each data row fills them from code -21 and code -22 respectively.
                RamkiGrupujace(g, 3, "Czas pracy", pointer, enRamkiIloscWierszy.Wiersze8, x(3))

                RamkaPojedyncza(g, "Wyszczególnienie", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, "Ogółem", x(1), x(2), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, "st. robotnicze", x(2), x(3), pointer, enWypelnienie.Lekkie)
                RamkaAddWysokosc(pointer)

                ' A working-time calculator, used for attendance hours and for absence time.
                Dim logicCzasPracy As New CzasPracy
                ' Yearly attendance for codes -21 and -22. The variable names are kept as they
                ' stand; the first feeds column x(1)–x(2) and the second feeds x(2)–x(3).
                Dim nadCzasNrOper As CzasPracy.StructObecnoscGodziny = logicCzasPracy.ObecnoscGet(-21, _rok)
                Dim nadCzasOper As CzasPracy.StructObecnoscGodziny = logicCzasPracy.ObecnoscGet(-22, _rok)

                RamkaPojedyncza(g, "Faktycznie przepracowany ogółem", x(0), (x(1)), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(nadCzasNrOper.GodzinyRazem), (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(nadCzasOper.GodzinyRazem), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "w tym w godz. nadliczbowych", x(0), x(1), pointer, enWypelnienie.Lekkie)
                ' Overtime hours are the sum of the four NadGodziny fields. For example, 10 + 4 +
                ' 0 + 1 = 15.
                RamkaPojedyncza(g, FormatToDecimalOneDigit(nadCzasNrOper.NadGodziny0 + nadCzasNrOper.NadGodziny1 + nadCzasNrOper.NadGodziny2 + nadCzasNrOper.NadGodziny3), x(1), x(2), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(nadCzasOper.NadGodziny0 + nadCzasOper.NadGodziny1 + nadCzasOper.NadGodziny2 + nadCzasOper.NadGodziny3), x(2), x(3), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' Thirteen absence kinds for the total-not-worked row. This list is passed with
                ' the final argument True, while the three breakdown rows below pass False.
                Dim nbs() As CzasPracy.enNieobecnosciTypy = New CzasPracy.enNieobecnosciTypy() {CzasPracy.enNieobecnosciTypy.NiezdWykUmIPracKrotWzSil, CzasPracy.enNieobecnosciTypy.ZwolnieniaPlatneZaczesneObraz, CzasPracy.enNieobecnosciTypy.Chorobowe, CzasPracy.enNieobecnosciTypy.ChorobaDziecka, CzasPracy.enNieobecnosciTypy.OpiekaWychowKorzystanie, CzasPracy.enNieobecnosciTypy.ZasilekOpiekunczy, CzasPracy.enNieobecnosciTypy.SiłaWyższaNieplatna, CzasPracy.enNieobecnosciTypy.SiłaWyższaPlatna, CzasPracy.enNieobecnosciTypy.SprawyUrzedowe, CzasPracy.enNieobecnosciTypy.UrlopBezplatny, CzasPracy.enNieobecnosciTypy.UrlopWypoczynkowy, CzasPracy.enNieobecnosciTypy.UrlopNaZasadzieWychowczegoKorzystKrótszyWymWym, CzasPracy.enNieobecnosciTypy.UrlopDlaCon}

                ' The "systemgodzinowy" parameter is converted with CBool on every one of these
                ' eight calls. Text that CBool cannot convert throws InvalidCastException and
                ' leaves page 1 partly drawn. Both columns pass the same list and flags and differ
                ' only by code.
                Dim nieobNOG As Decimal = logicCzasPracy.NieobecnosciCzasWRoku(-21, _rok, CBool(Me.Parameters("systemgodzinowy", "")), nbs, True)
                Dim nieobOG As Decimal = logicCzasPracy.NieobecnosciCzasWRoku(-22, _rok, CBool(Me.Parameters("systemgodzinowy", "")), nbs, True)

                RamkaPojedyncza(g, "czas nieprzeprac. ogolem", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(nieobNOG), x(1), x(2), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(nieobOG), x(2), x(3), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' Seven kinds for the paid row. The list contains both later subsets, {Urlop,
                ' UrlopNaZadanie} and {Choroba, ZasilekChorobowy, WynagrodzenieChorobowe}, plus
                ' UrlopOkolicznosciowy and UrlopMacierzynski.
                nbs = New CzasPracy.enNieobecnosciTypy() {CzasPracy.enNieobecnosciTypy.Urlop, CzasPracy.enNieobecnosciTypy.UrlopNaZadanie, CzasPracy.enNieobecnosciTypy.UrlopOkolicznosciowy, CzasPracy.enNieobecnosciTypy.UrlopMacierzynski, CzasPracy.enNieobecnosciTypy.Choroba, CzasPracy.enNieobecnosciTypy.ZasilekChorobowy, CzasPracy.enNieobecnosciTypy.WynagrodzenieChorobowe}

                ' nieobNOG and nieobOG are reused and overwritten for each row, so every row's
                ' pair comes only from its own list.
                nieobNOG = logicCzasPracy.NieobecnosciCzasWRoku(-21, _rok, CBool(Me.Parameters("systemgodzinowy", "")), nbs, False)
                nieobOG = logicCzasPracy.NieobecnosciCzasWRoku(-22, _rok, CBool(Me.Parameters("systemgodzinowy", "")), nbs, False)

                RamkaPojedyncza(g, "w tym opłacony", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(nieobNOG), x(1), x(2), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(nieobOG), x(2), x(3), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' Leave-only subset of the paid list.
                nbs = New CzasPracy.enNieobecnosciTypy() {CzasPracy.enNieobecnosciTypy.Urlop, CzasPracy.enNieobecnosciTypy.UrlopNaZadanie}

                nieobNOG = logicCzasPracy.NieobecnosciCzasWRoku(-21, _rok, CBool(Me.Parameters("systemgodzinowy", "")), nbs, False)
                nieobOG = logicCzasPracy.NieobecnosciCzasWRoku(-22, _rok, CBool(Me.Parameters("systemgodzinowy", "")), nbs, False)

                RamkaPojedyncza(g, "w tym (urlop)", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(nieobNOG), x(1), x(2), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(nieobOG), x(2), x(3), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' Sickness subset of the paid list.
                nbs = New CzasPracy.enNieobecnosciTypy() {CzasPracy.enNieobecnosciTypy.Choroba, CzasPracy.enNieobecnosciTypy.ZasilekChorobowy, CzasPracy.enNieobecnosciTypy.WynagrodzenieChorobowe}

                nieobNOG = logicCzasPracy.NieobecnosciCzasWRoku(-21, _rok, CBool(Me.Parameters("systemgodzinowy", "")), nbs, False)
                nieobOG = logicCzasPracy.NieobecnosciCzasWRoku(-22, _rok, CBool(Me.Parameters("systemgodzinowy", "")), nbs, False)

                RamkaPojedyncza(g, "w tym (choroba)", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(nieobNOG), x(1), x(2), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, FormatToDecimalOneDigit(nieobOG), x(2), x(3), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' 5-unit gap before the year-end headcount group.
                pointer += 5
                ' Group 4 has columns for the total count and for women.
                RamkiGrupujace(g, 4, "Pracujący na dzień 31 XII", pointer, enRamkiIloscWierszy.Wiersze12, x(3))
                RamkaPojedyncza(g, "Wyszczególnienie", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, "Ogółem", x(1), x(2), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, "w tym kobiety", x(2), x(3), pointer, enWypelnienie.Lekkie)
                RamkaAddWysokosc(pointer)

                ' Headcount snapshot on the last day of _rok, built with DateSerial(_rok, 12, 31)
                ' and flags False, True. It reuses sr, and every row below reads a total field and
                ' its women counterpart from this one result.
                sr = Me.LogicKadry.GetZatrudnienie(DateSerial(_rok, 12, 31), False, True)

                RamkaPojedyncza(g, "Ogółem", x(0), x(1), pointer, enWypelnienie.Lekkie)
                ' Counts are printed with plain ToString, not the decimal formatters used for
                ' amounts and hours.
                RamkaPojedyncza(g, (sr.Osoby.ToString), (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, (sr.OsobyKobiety.ToString), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "Ogółem (główne miejsce pracy)", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, (sr.OsobyGlowneMiejscePracy.ToString), (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, (sr.OsobyKobietyGlowneMiejscePracy.ToString), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "Pełnozatrudnieni", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, (sr.Pelnozatrudnieni.ToString), (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, (sr.PelnozatrudnieniKobiety.ToString), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' The "okresowe" fields are read under the name casing they are declared with.
                RamkaPojedyncza(g, " - w tym na umowy okresowe", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, (sr.pelnozatrudnieniokresowe.ToString), (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, (sr.pelnozatrudnieniokresowekobiety.ToString), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "Niepełnozatrudnieni", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, (sr.NiePelnozatrudnieni.ToString), (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, (sr.NiePelnozatrudnieniKobiety.ToString), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, " - w tym na umowy okresowe", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, (sr.niepelnozatrudnieniokresowe.ToString), (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, (sr.niepelnozatrudnieniokresowekobiety.ToString), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "Właściciele", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, (sr.Wlasciciele.ToString), (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, (sr.WlascicieleKobiety.ToString), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "Niepełnosprawni", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, (sr.Niepelnosprawni.ToString), (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, (sr.NiepelnosprawniKobiety.ToString), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "Emeryci - renciści", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, (sr.Emeryci.ToString), (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, (sr.EmeryciKobiety.ToString), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                ' Last row of page 1; nothing follows it in this Case.
                RamkaPojedyncza(g, "Z umową, nie zatrudnione na podst. stosunku pracy", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, (sr.niezatrudnioneumowa.ToString), (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, (sr.niezatrudnioneumowakobiety.ToString), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)


            ' Page 2 starts with a fresh cursor at 0, shifted to 5 before its only frame; page 1's
            ' first frame starts at 0.
            Case 2

                pointer += 5
                ' This sr is a new variable, because Dim inside a Case block is scoped to that
                ' block. It holds the snapshot for the previous year's last day, DateSerial(_rok −
                ' 1, 12, 31), with the same flags as page 1's group 4. Only the Pelnozatrudnieni
                ' fields are used.
                Dim sr As Logic.Kadry.structZatrudnienie = Me.LogicKadry.GetZatrudnienie(DateSerial(_rok - 1, 12, 31), False, True)

                ' Group 5 carries the whole of page 2: 16 data rows under one header.
                RamkiGrupujace(g, 5, "Przyjęcia i zwolnienia z pracy pracowników pełnozatrudnionych", pointer, enRamkiIloscWierszy.Wiersze18, x(3))
                RamkaPojedyncza(g, "Wyszczególnienie", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, "Ogółem", x(1), x(2), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, "w tym kobiety", x(2), x(3), pointer, enWypelnienie.Lekkie)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "Pełnozatrudnieni rok wcześniej", x(0), x(1), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, (sr.Pelnozatrudnieni.ToString), (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, (sr.PelnozatrudnieniKobiety.ToString), (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)


                RamkaPojedyncza(g, "Przyjęci w roku ", x(0), x(1), pointer, enWypelnienie.Lekkie)
                ' Hires in the year. The second argument is False in the "Ogółem" column and True
                ' in the "w tym kobiety" column, the same split every row on this page uses.
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeci(_rok, False, False, Logic.Kadry.enumTypSzkoly.Brak).ToString, x(1), x(2), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeci(_rok, True, False, Logic.Kadry.enumTypSzkoly.Brak).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "Pierwsza praca", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                ' The "Pierwsza praca" row sets the third argument to True with school type Brak.
                ' The four rows below keep it True and change only the school type: Wyzsza,
                ' PolicealnaLubZawodowaLubSrednia, Licealna, Zawodowa.
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeci(_rok, False, True, Logic.Kadry.enumTypSzkoly.Brak).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeci(_rok, True, True, Logic.Kadry.enumTypSzkoly.Brak).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "-absolwenci szkół wyższych", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeci(_rok, False, True, Logic.Kadry.enumTypSzkoly.Wyzsza).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeci(_rok, True, True, Logic.Kadry.enumTypSzkoly.Wyzsza).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "-absolwenci szkół policealnych i średnich zaw.", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeci(_rok, False, True, Logic.Kadry.enumTypSzkoly.PolicealnaLubZawodowaLubSrednia).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeci(_rok, True, True, Logic.Kadry.enumTypSzkoly.PolicealnaLubZawodowaLubSrednia).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "-absolwenci liceów ogólnokształcących", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeci(_rok, False, True, Logic.Kadry.enumTypSzkoly.Licealna).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeci(_rok, True, True, Logic.Kadry.enumTypSzkoly.Licealna).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "-absolwenci szkół zawodowych", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeci(_rok, False, True, Logic.Kadry.enumTypSzkoly.Zawodowa).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeci(_rok, True, True, Logic.Kadry.enumTypSzkoly.Zawodowa).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "poprzednio pracowali , przerwa nie dłuższa niż 1 miesiąc", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                ' The short-gap row uses its own method, taking only the year and the column flag.
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeciWCIaguMIesiaca(_rok, False).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeciWCIaguMIesiaca(_rok, True).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "osoby które wróciły z wychowawczych", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                ' Returns from Wychowawcze, counted by a separate method with the same year and
                ' column flag.
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeciWychowawcze(_rok, False).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniPrzyjeciWychowawcze(_rok, True).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "zwolnieni w roku", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                ' Total departures in the year, with no reason selector.
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieni(_rok, False).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieni(_rok, True).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "zwolnieni w roku (wypowiedzenie przez pracodawcę)", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                ' The integer selector 1 is the only argument that separates this row from those
                ' below, which use 2, 3, 4 and 5, each under its own label. A label must move
                ' together with its number.
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieniWypowiedzenie(_rok, 1, False).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieniWypowiedzenie(_rok, 1, True).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, " - w tym z przyczyn niedotyczących pracowników", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieniWypowiedzenie(_rok, 2, False).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieniWypowiedzenie(_rok, 2, True).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "zwolnieni w roku (wypowiedzenie przez pracownika)", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieniWypowiedzenie(_rok, 3, False).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieniWypowiedzenie(_rok, 3, True).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "zwolnieni w roku (otrzymały urlop wychowawczy)", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                ' The row between selectors 3 and 4 uses its own method instead of a selector
                ' value.
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieniWychowawcze(_rok, False).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieniWychowawcze(_rok, True).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "zwolnieni w roku (na mocy porozumienia stron)", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieniWypowiedzenie(_rok, 4, False).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieniWypowiedzenie(_rok, 4, True).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

                RamkaPojedyncza(g, "zwolnieni w roku (z upływem czasu na który zostali zatrudnieni)", (x(0)), (x(1)), pointer, enWypelnienie.Lekkie)
                ' Selector 5, the last row. Every cell on page 2 makes its own call, 31 data
                ' queries in all, including the opening snapshot.
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieniWypowiedzenie(_rok, 5, False).ToString, (x(1)), (x(2)), pointer, enWypelnienie.Brak)
                RamkaPojedyncza(g, Me.LogicKadry.GetPelnozatrudnieniZwolnieniWypowiedzenie(_rok, 5, True).ToString, (x(2)), (x(3)), pointer, enWypelnienie.Brak)
                RamkaAddWysokosc(pointer)

        End Select




    End Sub

End Class
