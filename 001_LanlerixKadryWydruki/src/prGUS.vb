' Builds printable HR reports titled for the GUS and ZUS forms: a headcount per occupation code,
' two sickness-benefit certificate reports for a single employee (the second for contractors), and
' a monthly company summary. Most classes set their column layout and load their data in Init from
' the values in Parameters. The base report classes then call the PrintHeader, PrintTitle,
' PrintSummary and PrintDetail overrides, which draw extra lines around or instead of the table.
' Init must run before printing, because the Print overrides read the date, employee and totals
' that Init stores in fields.
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic

''' <summary>
''' Tabular headcount per occupation code as of one date, with the three count columns totalled.
''' </summary>
Public Class prGUS_Z_05
    Inherits prReportBaseSum

    Protected LogicKadry As New Kadry.Logic.Kadry
    Private _Data As Date

    Public Sub New()
        DocumentName = "RAPORT dla ZUS Z-05"
        ' Reserves three units of Reportww for the summary section, where PrintSummary draws its
        ' three note lines.
        Me(enSections.Summary) = 3 * Reportww
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        ReportHeaders1 = New String() {"Kod zawodu", "Liczba osób"}
        ReportHeaders2 = New String() {"Kod", "Ogółem", "Mężczyźni", "Kobiety"}
        ' The four alignments match the four columns of ReportHeaders2. ReportColsWidth gives five
        ' boundaries, so the columns are 0-150, 150-300, 300-450 and 450-600. ReportHeadersWidth
        ' puts "Kod zawodu" over 0-150 and spreads "Liczba osób" over 150-600, covering the three
        ' count columns.
        ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight}
        ReportHeadersWidth = New Integer() {0, 150, 600}
        ReportColsWidth = New Integer() {0, 150, 300, 450, 600}
        ReportFmt = New enFmt() {enFmt.enString, enFmt.enNumber, enFmt.enNumber, enFmt.enNumber}

        ' The parameter value is converted implicitly to Date, so it must hold something
        ' convertible to a date.
        _Data = Parameters("data", "")
        ReportTitles = New String() {"RAPORT  dla ZUS Z-05", "Stan na dzień: " & _Data}

        ' Only the three numeric columns get totals; the code column is excluded.
        SumMark = New Boolean() {False, True, True, True}
        ' The table data is fetched once, here, for the stored date.
        ReportData = LogicKadry.ZatrudnienieWKodachZawodow(_Data)
    End Sub

    Protected Overrides Sub PrintHeader(ByVal g As System.Drawing.Graphics)
        MyBase.PrintHeader(g)
        KadryFirmaShort(g, 0, True)
    End Sub

    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        MyBase.PrintSummary(g)
        ' The note lines start 25 units below the Reportww offset.
        Dim w As Integer = Reportww + 25
        DrawString(g, "UWAGA: W liczbie zatrudnionych NIE uwzględniane są osoby na urlopie wychowawczym", Fonts(enStandardFont.Tekst8), 0, w, HorizontalAlignment.Left)
        DrawString(g, "Raport NIE uwzględnia osób o typie 'Uczeń'", Fonts(enStandardFont.Tekst8), 0, w, HorizontalAlignment.Left)
        ' Uses the same stored date as the table, so the disabled-person count matches the table's
        ' reference day.
        Dim Ile As Integer = LogicKadry.LiczbaNiepelnosprawnych(_Data)
        DrawString(g, "Liczba pracujących osób niepełnosprawnych: " & Ile, Fonts(enStandardFont.Tekst8), 0, w, HorizontalAlignment.Left)
    End Sub

End Class

''' <summary>
''' Landscape certificate report for one employee, with nine columns of period, day counts and pay
''' amounts. The title adds identity and employment details, and the summary adds totals and an
''' absence text.
''' </summary>
Public Class prZUS_Z_03
    Inherits prReportBase

    Private PracID As Long
    Private Data As Date
    Private Prac As Kadry.Logic.Kadry.cPracownik

    ''' <summary>
    ''' Both start at zero, are passed into the data call in Init, and are printed by PrintSummary
    ''' with whatever values they hold afterwards.
    ''' </summary>
    Private ps_suma As Decimal = 0
    Private ps_srednia As Decimal = 0

    Public Sub New()
        DocumentName = "RAPORT dla ZUS Z-03"

        OrientationPortrait = False
        ' The title section is 130 high so that PrintTitle's three lines, starting at 60, fit
        ' below the base titles. The summary section is 200 high to hold the totals line and the
        ' framed absence box.
        Me(enSections.Title) = 130
        Me(enSections.Summary) = 200
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        ReportHeaders1 = New String() {"Okres", "Dni", "Wynagrodzenie"}
        ReportHeaders2 = New String() {"Rok", "Mies", _
            "Przepr.", "Robocze", "Stałe", "Zmienne uzupełniane", "Zm. w kwocie fakt. przyj.", "% skł. ZUS", "Podst. średnia chor."}
        ReportAlignment = New ContentAlignment() _
            {ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, _
             ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, _
             ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight}
        ' "Okres" spans 0-100 (Rok, Mies), "Dni" spans 100-220 (Przepr., Robocze), and
        ' "Wynagrodzenie" spans 220-980 over the five money columns. ReportColsWidth holds ten
        ' boundaries for the nine columns.
        ReportHeadersWidth = New Integer() {0, 100, 220, 980}
        ReportColsWidth = New Integer() {0, 50, 100, 160, 220, 350, 500, 680, 830, 980}
        ReportFmt = New enFmt() _
            {enFmt.enString, enFmt.enNumber, enFmt.enNumber, enFmt.enNumber,
            enFmt.enDecimal, enFmt.enDecimal, enFmt.enDecimal, enFmt.enDecimal, enFmt.enDecimal}

        Data = Parameters("data", "")

        Dim Kdr As New Logic.Kadry

        ' The employee must be loaded before ReportTitles is built, because the title reads
        ' Prac.Name.
        PracID = Parameters("pracid", "")
        Prac = New Kadry.Logic.Kadry.cPracownik(PracID)

        ReportTitles = New String() {"RAPORT dla ZUS Z-03", "Dla: " + Prac.Name + " na dzień: " & Data}

        Dim P As New Kadry.Logic.Place
        ' The "systemgodzinowy" parameter goes through CBool, so it must hold a value that CBool
        ' accepts.
        ReportData = P.ZaswiadczenieDoZasilku(PracID, Data, CBool(Parameters("systemgodzinowy", "")), ps_suma, ps_srednia)
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        ' Vertical start for the extra lines, below the titles drawn by MyBase.PrintTitle.
        Dim w As Integer = 60

        DrawString(g, "PESEL: " & Prac.PESEL & ", NIP: " & Prac.NIP, Fonts(enStandardFont.Tekst8), 0, w, HorizontalAlignment.Left)
        DrawString(g, "Adres: " & Prac.Adres, Fonts(enStandardFont.Tekst8), 0, w, HorizontalAlignment.Left)

        Dim kdr As New Kadry.Logic.Kadry
        Dim kiedy As Date = kdr.HistoriaZatrudnieniaZmianaEtatu(PracID)
        Dim k As String = ""
        ' DateSerial(1, 1, 1) is the lowest Date value and is treated as "no change". For that
        ' value the clause is left empty; any other date is appended after the working-time
        ' fraction.
        If kiedy <> DateSerial(1, 1, 1) Then k = ", Data zmiany wymiaru etatu: " & kiedy
        DrawString(g, "Data zatrudnienia: " & Prac.DataZatrudnienia & _
            ", Wymiar czasu pracy: " & Prac.WymiarEtatu & k & " ," & _
            "Konto: " & Prac.Field("BANK_KONTO", ""), Fonts(enStandardFont.Tekst8), 0, w, HorizontalAlignment.Left)

    End Sub

    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        ' The right edge at 980 equals the last column boundary, so this line lines up with the
        ' table's right edge.
        DrawString(g, "[Podst. średnia chor.] suma: " & Common.Formating.FormatToDecimal(ps_suma) & ", średnia: " & Common.Formating.FormatToDecimal(ps_srednia), Fonts(enStandardFont.Tekst8), 980, 0, HorizontalAlignment.Right)

        ' The frame runs from y 20 down to the section height, 200 - 20 = 180 high. Inflate(-10,
        ' -10) then shrinks it to a text area starting at (10, 30), PageWidth - 20 wide and 160
        ' high.
        Dim r As New Rectangle(0, 20, PageWidth, Me(enSections.Summary) - 20)
        g.DrawRectangle(Pens.Black, r)
        r.Inflate(-10, -10)

        Dim PP As New Kadry.Logic.Place
        Dim k As String = PP.ZaswiadczenieDoZasilkuNieobecnosci(PracID, Data)
        Dim w As Integer = -1
        DrawStringWrap(g, k, Fonts(enStandardFont.Tekst8), Brushes.Black, r, 0, w)
    End Sub

End Class

''' <summary>
''' Same layout, sections and summary as prZUS_Z_03. It differs in the title text, in taking its
''' rows from ZaswiadczenieDoZasilkuUZ, and in a shorter PrintTitle.
''' </summary>
Public Class prZUS_Z_03_UZ
    Inherits prReportBase

    Private PracID As Long
    Private Data As Date
    Private Prac As Kadry.Logic.Kadry.cPracownik

    Private ps_suma As Decimal = 0
    Private ps_srednia As Decimal = 0

    Public Sub New()
        DocumentName = "RAPORT dla ZUS Z-03 dla Zleceniobiorcw"

        OrientationPortrait = False
        Me(enSections.Title) = 130
        Me(enSections.Summary) = 200
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        ReportHeaders1 = New String() {"Okres", "Dni", "Wynagrodzenie"}
        ReportHeaders2 = New String() {"Rok", "Mies", _
            "Przepr.", "Robocze", "Stałe", "Zmienne uzupełniane", "Zm. w kwocie fakt. przyj.", "% skł. ZUS", "Podst. średnia chor."}
        ReportAlignment = New ContentAlignment() _
            {ContentAlignment.MiddleCenter, ContentAlignment.MiddleCenter, _
             ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, _
             ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight, ContentAlignment.MiddleRight}
        ReportHeadersWidth = New Integer() {0, 100, 220, 980}
        ReportColsWidth = New Integer() {0, 50, 100, 160, 220, 350, 500, 680, 830, 980}
        ReportFmt = New enFmt() _
            {enFmt.enString, enFmt.enNumber, enFmt.enNumber, enFmt.enNumber,
            enFmt.enDecimal, enFmt.enDecimal, enFmt.enDecimal, enFmt.enDecimal, enFmt.enDecimal}

        Data = Parameters("data", "")

        Dim Kdr As New Logic.Kadry

        PracID = Parameters("pracid", "")
        Prac = New Kadry.Logic.Kadry.cPracownik(PracID)

        ReportTitles = New String() {"RAPORT dla ZUS Z-03 dla Zleceniobiorcow", "Dla: " & Prac.Name & " na dzień: " & Data}

        Dim P As New Kadry.Logic.Place
        ' This data call is the only difference from prZUS_Z_03's Init apart from the title
        ' string.
        ReportData = P.ZaswiadczenieDoZasilkuUZ(PracID, Data, CBool(Parameters("systemgodzinowy", "")), ps_suma, ps_srednia)
    End Sub

    ''' <summary>
    ''' Prints only the PESEL/NIP and address lines. There is no employment-date, working-time or
    ''' account line here.
    ''' </summary>
    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        Dim w As Integer = 60

        DrawString(g, "PESEL: " & Prac.PESEL & ", NIP: " & Prac.NIP, Fonts(enStandardFont.Tekst8), 0, w, HorizontalAlignment.Left)
        DrawString(g, "Adres: " & Prac.Adres, Fonts(enStandardFont.Tekst8), 0, w, HorizontalAlignment.Left)

        Dim kdr As New Kadry.Logic.Kadry
    End Sub

    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        DrawString(g, "[Podst. średnia chor.] suma: " & Common.Formating.FormatToDecimal(ps_suma) & ", średnia: " & Common.Formating.FormatToDecimal(ps_srednia), Fonts(enStandardFont.Tekst8), 980, 0, HorizontalAlignment.Right)

        Dim r As New Rectangle(0, 20, PageWidth, Me(enSections.Summary) - 20)
        g.DrawRectangle(Pens.Black, r)
        r.Inflate(-10, -10)

        Dim PP As New Kadry.Logic.Place
        ' The absence text comes from the same method that prZUS_Z_03 uses.
        Dim k As String = PP.ZaswiadczenieDoZasilkuNieobecnosci(PracID, Data)
        Dim w As Integer = -1
        DrawStringWrap(g, k, Fonts(enStandardFont.Tekst8), Brushes.Black, r, 0, w)
    End Sub

End Class

''' <summary>
''' Monthly company summary drawn as framed label/value boxes in three numbered groups rather than
''' as a table.
''' </summary>
Public Class prGUS_DG1
    Inherits prHF_firma_Base

    Protected LogicKadry As New Kadry.Logic.Kadry

    Private _rok As Integer
    Private _mies As Integer

    Public Sub New()
        Me(enSections.Title) = 90
        DocumentName = "GUS DG1"
    End Sub

    ''' <summary>
    ''' Only the year and month are read here. Every figure is computed in PrintDetail each time it
    ''' runs.
    ''' </summary>
    Public Overrides Sub Init()
        _rok = Parameters("rok", "")
        _mies = Parameters("miesiac", "")
    End Sub

    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        ' Blue rules at the top and 10 units above the bottom of the title section enclose the
        ' title lines.
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)

        Title(g, New String() {"RAPORT DO GUS DG-1", "Stan na: " & _mies & "/" & _rok}, 10)
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title) - 10, PageWidth, Me(enSections.Title) - 10)
    End Sub


    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        ' Box geometry: labels run from 0 to 600 and values from 600 to 700.
        Dim w(2) As Integer
        w(0) = 0
        w(1) = 600
        w(2) = 700

        ' Last day of the chosen month, e.g. year 2024 with month 2 gives DaysInMonth 29, so 29
        ' Feb 2024. A month outside 1-12 makes DaysInMonth throw.
        Dim Data As Date = DateSerial(_rok, _mies, Date.DaysInMonth(_rok, _mies))
        ' ile is the vertical position handed to every box call. It starts at 0, and fixed gaps
        ' are added between the groups.
        Dim ile As Integer
        Dim zst As Kadry.Logic.Kadry.structZatrudnienie = LogicKadry.GetZatrudnienie(Data, True, True)
        Dim sredn As Decimal(,) = LogicKadry.SrednieZatrudnienieNaMiesiac(_mies, _rok, False)

        RamkiGrupujace(g, 1, "Pracownicy", ile, enRamkiIloscWierszy.Wiersze4, w(2))
        RamkaPodwojna(g, "Pracujący w ostatnim dniu miesiąca (osoby)", zst.Osoby, w(0), w(1), w(2), ile, HorizontalAlignment.Left)
        RamkaAddWysokosc(ile)
        ' Average employment in full-time equivalents is taken from element (0, 1) of the returned
        ' array and rounded to 0.01.
        RamkaPodwojna(g, "Przeciętna liczba zatrudnionych (etaty)", Common.Formating.Zaokr(sredn(0, 1), 0.01D), w(0), w(1), w(2), ile, HorizontalAlignment.Left)
        RamkaAddWysokosc(ile)
        RamkaPojedyncza(g, "UWAGA: nie uwzględniane są osoby na urlopie wychowawczym", w(0), w(2), ile, enWypelnienie.Brak)
        RamkaAddWysokosc(ile)

        ' 10-unit gap before the next group.
        ile += 10

        Dim C As New CzasPracy
        Dim cp As CzasPracy.StructObecnoscGodziny = C.ObecnoscGet(0, _mies, _rok)

        RamkiGrupujace(g, 2, "Czas pracy", ile, enRamkiIloscWierszy.Wiersze2, w(2))
        RamkaPodwojna(g, "Ilość przepracowanych godzin", Common.Formating.Zaokr(cp.GodzinyRazem, 0.01D), w(0), w(1), w(2), ile, HorizontalAlignment.Left)
        RamkaAddWysokosc(ile)

        ile += 10

        Dim PL As New Place
        Dim Wynagrodzenie_brutto As Decimal
        Dim Podatek_dochodowy As Decimal
        Dim Suma_skladek_ZUS As Decimal

        ' Gross pay starts from the month's BRUTTO-minus-NZAL-minus-DEL total, using the same
        ' month as both start and end of the range. It then subtracts eleven payer and employee
        ' PPK, PPE, PRACZ, FP and FGSP amounts, each fetched with identical arguments except the
        ' component kind.
        Wynagrodzenie_brutto = PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.SkInb_BRUTTO_minus_NZAL_minus_DEL, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")
        Wynagrodzenie_brutto -= PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.SkInb__PLATNIK__PPK, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")
        Wynagrodzenie_brutto -= PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.SkInb__PLATNIK__PPE, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")
        Wynagrodzenie_brutto -= PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.SkInb__PLATNIK__PRACZ, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")
        Wynagrodzenie_brutto -= PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.SkInb__PRACOWNIK__PPK, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")
        Wynagrodzenie_brutto -= PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.SkInb__PRACOWNIK__PPE, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")
        Wynagrodzenie_brutto -= PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.SkInb__PRACOWNIK__PPK_ZM, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")
        Wynagrodzenie_brutto -= PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.SkInb__PRACOWNIK__PPE_ZM, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")
        Wynagrodzenie_brutto -= PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.SkInb__PRACOWNIK__PRACZ, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")
        Wynagrodzenie_brutto -= PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.SkInb__PRACOWNIK__PPK_DODATKOWA, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")
        Wynagrodzenie_brutto -= PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.SkInb__PLATNIK__FP, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")
        Wynagrodzenie_brutto -= PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.SkInb__PLATNIK__FGSP, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")

        ' Clamps a negative result to zero, e.g. a base of 1000 with 1200 subtracted shows 0
        ' rather than -200.
        If Wynagrodzenie_brutto < 0 Then Wynagrodzenie_brutto = 0

        ' Contributions and income tax use the same period arguments but are reported as returned,
        ' without subtractions.
        Suma_skladek_ZUS = PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.WAR_skladki_ZUS, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")
        Podatek_dochodowy = PL.GetObliczonaKwotaExt(-13, Place.enSkladnikiTraktujJako.WAR_PODATEK_DOCHODOWY, _rok, _mies, _mies, Place.enSkladnikiWedlugTypu.Wszystkie, Place.enOkresTyp.Miesiac, False, 0, "")

        RamkiGrupujace(g, 3, "Wynagrodzenie", ile, enRamkiIloscWierszy.Wiersze4, w(2))
        RamkaPodwojna(g, "Wynagrodzenie brutto", Common.Formating.Zaokr(Wynagrodzenie_brutto, 0.01D), w(0), w(1), w(2), ile, HorizontalAlignment.Left)
        RamkaAddWysokosc(ile)
        RamkaPodwojna(g, "Suma składek ZUS", Common.Formating.Zaokr(Suma_skladek_ZUS, 0.01D), w(0), w(1), w(2), ile, HorizontalAlignment.Left)
        RamkaAddWysokosc(ile)
        RamkaPodwojna(g, "Podatek dochodowy", Common.Formating.Zaokr(Podatek_dochodowy, 0.01D), w(0), w(1), w(2), ile, HorizontalAlignment.Left)
        RamkaAddWysokosc(ile)

        ' Together with the next line this leaves 30 units between the last box and the closing
        ' note.
        ile += 5

        ile += 25
        DrawString(g, "Raport NIE uwzględnia osób o typie 'Uczeń'", Fonts(enStandardFont.Tekst8), 0, ile, HorizontalAlignment.Left)
    End Sub
End Class
