' Draws certificates about an employee's pay and employment, one of several layouts picked by Typ
' (1 to 10), on top of the header and footer print base. Init runs per employee before drawing. It
' sets the title height and the file name, asks for a free-text note, reads the cash-basis flag
' and, for type 9, the health-contribution rates, and keeps them in fields for the drawing
' methods. PrintTitle draws the firm block and the title lines. PrintDetail reads the employee,
' period and contract from Parameters and draws the employee and contract blocks, the type's
' earnings or absence section, the family-benefit rows, the closing statements, the note and the
' signature line. Amounts come from the payroll logic objects month by month, and DostosujRokMies
' steps back from the report month.
Imports Lanlerix.Common, Lanlerix.Kadry.Wydruki.Print, Lanlerix.Kadry.Logic.Kadry
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry.Logic.Place
Imports Drawing2D = System.Drawing.Drawing2D

''' <summary>
''' Init sets the fields Uwagi, koniec and the type 9 rates, and PrintTitle and PrintDetail read
''' them, so Init must run for an employee before that employee's pages are drawn. Typ must be set
''' before Init, because Init already branches on it. The two logic objects are created with the
''' print object and serve every query made while drawing.
''' </summary>
Public Class prKadryZaswiadczeniaZarobki : Inherits prHFBase
    Protected LogicKadry As New Logic.Kadry
    Protected LogicPlace As New Logic.Place

    Sub New()
        ' Typ is still 0 while the constructor runs, so only the stamp height is set here; Init
        ' raises it once the type is known.
        Me(enSections.Title) = 140
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        ' The firm's data block of types 4, 6, 8 and 10 (six form rows) is three rows taller than the stamp the 140 of New fits (set, not added: a group print runs Init once per employee).
        If Typ = 4 OrElse Typ = 6 OrElse Typ = 8 OrElse Typ = 10 Then Me(enSections.Title) = 140 + 3 * RamkaWysokosc

        ' The employee id comes from the pracid parameter. The employee and firm objects here feed
        ' only the file name: the employee part, an underscore, the firm's short-name part and the
        ' fixed suffix.
        Dim prac As New Logic.Kadry.cPracownik(Parameters("pracid", ""))
        Dim firma As New Logic.Firma(False)
        DocumentName = prac.Name_File & "_" & firma.NazwaSkrocona_File & "_zaswiadczenie_o_zarobkach"
        ' Asked once before drawing: a dialog opened while the preview draws a page lets the
        ' preview redraw into the same page and crashes the drawing.
        Uwagi = InputBox("Wprowadź (ewentualną) dodatkową informację", "Dodatkowe informacje")
        ' The cash-basis flag for the report month decides two things. It picks the wording
        ' ("W okresie" against "Za okres", "Wypłacone" against "Należne"), and it picks
        ' whether amounts are read as Kasowa or Wyplata. Read here for the same reason: a missing
        ' constant is reported in a message box.
        koniec = LogicPlace.ZaswiadczeniaOZarobkachMetodaKasowa(DateSerial(CType(Parameters("rok", ""), Integer), CType(Parameters("miesiac", ""), Integer), 1))
        ' Type 9's health-contribution rates in force on 31 December of the chosen year, as percentages
        ' (0.09 prints as 9.00), read here for the same reason.
        If Typ = 9 Then
            ' za.rok falls back to 0 when absent. Type 9 needs it, because PrintDetail reads the
            ' same year for its yearly totals.
            Dim KoniecRoku As Date = DateSerial(CType(Parameters("za.rok", 0), Integer), 12, 31)
            zdr_proc = LogicPlace.StalaFinansowaGet(enStaleFinansowe.Sk_zdro_procent, KoniecRoku, True) * 100
            zdr_proc_pod = LogicPlace.StalaFinansowaGet(enStaleFinansowe.Sk_zdro_procent_pod, KoniecRoku, True) * 100
        End If
    End Sub
    ''' <summary>
    ''' The note text entered in Init. PrintDetail declares a local uwagi that hides this field,
    ''' since VB names ignore case, so it reads the field as Me.Uwagi.
    ''' </summary>
    Private Uwagi As String = ""
    ''' <summary>
    ''' Set only when Typ is 9. Every other type leaves them at zero and never prints them.
    ''' </summary>
    Private zdr_proc, zdr_proc_pod As Decimal
    ''' <summary>
    ''' PrintDetail reads this for types 1, 2, 3, 6, 8 and 9. Types 4, 5, 7 and 10 ignore it: type 7
    ''' always uses the Kasowa basis.
    ''' </summary>
    Private koniec As Boolean
    ''' <summary>
    ''' Zaswiadczenia:
    ''' 1 - standard
    ''' 2 - do dodatku mieszkaniowego
    ''' 3 - do opieki społecznej
    ''' 4 - pracownik zatrudniony
    ''' 5 - standard
    ''' 6 - przychód emeryta 
    '''   (z podziałem na u.z.-e (generalnie) + choroba)
    ''' 7 - o zarobkach z umów zleceń
    ''' 8 - przychód emeryta z podzialem na miesiące
    ''' 9 -o wysokości składki na ub. zdr. do zas. rodzinnego
    ''' 10 - do dodatku mieszkaniowego
    ''' </summary>
    ''' <remarks></remarks>
    Private _Typ As Integer
    ''' <summary>
    ''' Init, PrintTitle and PrintDetail all branch on this value, so it must be set before Init. A
    ''' value outside 1 to 10 is not rejected. It gets the one-word title, the employment-contract
    ''' block, the default earnings header and the left frame, and no body rows.
    ''' </summary>
    Public Property Typ() As Integer
        Get
            Return _Typ
        End Get
        Set(ByVal value As Integer)
            _Typ = value
        End Set
    End Property


    ''' <summary>
    ''' Draws the top of the page: the firm block, a rule, the title lines for Typ and a closing
    ''' rule. y starts at 0, the top of the title section, and moves on by 5 on each side of the
    ''' first rule.
    ''' </summary>
    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        MyBase.PrintTitle(g)

        Dim y As Integer
        Select Case Typ
            ' These are the same four types whose title section Init enlarges. Changing this list
            ' needs the matching change in Init, or the data block will not fit its section.
            Case 4, 6, 8, 10
                KadryFirma2(g, y, 0, "DANE FIRMY")
            Case Else
                FirmaPieczec(g, y)
        End Select
        y += 5

        g.DrawLine(Pens.DarkBlue, 0, y, PageWidth, y)

        y += 5
        ' This is the default for any Typ without a case below, which then gets only the first
        ' title line.
        Dim tytul() As String = New String() {"ZAŚWIADCZENIE"}
        Select Case Typ
            Case 1
                tytul = New String() _
               {"ZAŚWIADCZENIE", _
                "o zarobkach pracownika"}
            Case 2
                tytul = New String() _
               {"ZAŚWIADCZENIE", _
                "o zarobkach pracownika - do dodatku mieszkaniowego"}
            Case 3
                tytul = New String() _
               {"ZAŚWIADCZENIE", _
                "o zarobkach pracownika - do opieki społecznej"}
            Case 4, 10
                tytul = New String() _
               {"ZAŚWIADCZENIE", _
                "o zatrudnieniu pracownika - dla doliczenia okresu ubezpieczenia"}
            Case 5
                tytul = New String() _
               {"ZAŚWIADCZENIE", _
                "o zatrudnieniu pracownika"}
            Case 6
                tytul = New String() {"ZAŚWIADCZENIE", _
                                       "o przychodzie emeryta/rencisty"}
            Case 7
                tytul = New String() {"ZAŚWIADCZENIE", _
                                      "o zarobkach z umów zleceń"}
            Case 8
                tytul = New String() {"ZAŚWIADCZENIE", _
                                      "o przychodzie emeryta/rencisty z podziałem na miesiące"}
            Case 9
                tytul = New String() {"ZAŚWIADCZENIE", _
                                       "o ubezpieczeniu zdrowotnym dla zasiłku rodzinnego"}
        End Select
        Title(g, tytul, y)
        y += 5
        g.DrawLine(Pens.DarkBlue, 0, y, PageWidth, y)
    End Sub
    ''' <summary>
    ''' Lays out the body from top to bottom with a running y. The order is the employee block, the
    ''' contract block, the period header and the type's earnings or absence section, then family
    ''' benefits, the left frame over that section, the closing statements, the note and the
    ''' signatures. ileLinii counts the rows of the earnings section as they are drawn, so the left
    ''' frame can be sized afterwards.
    ''' </summary>
    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        Dim tX2() As Integer
        ' pracid, rok and miesiac must be present as numbers. The "" default does not convert, so
        ' the cast throws when a parameter is missing.
        Dim pracid As Int64 = CType(Parameters("pracid", ""), Int64)
        Dim rok As Integer = CType(Parameters("rok", ""), Integer)
        Dim mies As Integer = CType(Parameters("miesiac", ""), Integer)
        Dim dataod, datado As DateTime
        Dim uwagi As String
        ' zap1 keeps the y where the earnings section starts, for the left frame drawn after it.
        ' zap2 holds the za.rok year used by type 9. miesT is the number of months and miesTT the
        ' backward shift used by type 1.
        Dim ileLinii, zap1, zap2, miesT, miesTT As Integer
        Dim zMies, zRok As Integer


        Dim y As Integer = 0


        y += 10
        Select Case Typ
            Case 9
                ' This is section 1. Type 9 labels it as plain employee data instead of the
                ' certifying wording used by the other types.
                KadryPracownikDO(g, pracid, y, 1, "Dane pracownika", True)
            Case Else
                KadryPracownikDO(g, pracid, y, 1, "ZAŚWIADCZA SIĘ, ŻE", True)
        End Select
        y += 5

        ' Column edges shared by the single and two-cell rows: four columns from 0 to 680, with
        ' 680 as the right edge of every full-width row.
        tX2 = New Integer() {0, 150, 300, 450, 680}

        Dim Umow = LogicKadry.UmowaAktualna(pracid)
        ' prac supplies the hire date that limits dataod, the contract rows and the pension number
        ' near the end.
        Dim prac As New Logic.Kadry.cPracownik(pracid)

        Select Case Typ
            ' Types 6, 8 and 9 draw no contract block, so the numbers of their later frames are
            ' one lower.
            Case 6, 8, 9

            Case 7 'o zarobkach z umów zleceń
                ' Type 7 needs the umowa.id parameter. u supplies the kind and the dates of that
                ' contract, and the same id filters the type 7 totals further down.
                Dim u = LogicPlace.UmowyZleceniaGet(CType(Parameters("umowa.id", ""), Int64))

                RamkiGrupujace(g, 2, "UMOWA", y, enRamkiIloscWierszy.Wiersze4, tX2(4))

                RamkaPojedyncza(g, "Typ:", tX2(0), tX2(1), y, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, enStandardFont.Tekst8B, u.RodzajStr, tX2(1), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)
                RamkaPojedyncza(g, "Data zawarcia:", tX2(0), tX2(3), y, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, enStandardFont.Tekst8B, u.DATAZawarcia, tX2(3), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)
                RamkaPojedyncza(g, "Data od:", tX2(0), tX2(1), y, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, enStandardFont.Tekst8B, u.DataOD, tX2(1), tX2(2), y, enWypelnienie.Brak)
                RamkaPojedyncza(g, "Data do:", tX2(2), tX2(3), y, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, enStandardFont.Tekst8B, u.DataDo, tX2(3), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)

                y += 5
            Case Else
                ' The second argument continues the section numbering started by the employee
                ' block (1). Types that draw this block give the earnings frame 3 and the
                ' other-information frame 4, except type 5, which has no earnings frame.
                RamkiGrupujace(g, 2, "UMOWA O PRACĘ", y, enRamkiIloscWierszy.Wiersze5, tX2(4))

                RamkaPojedyncza(g, "Jest zatrudniony(a) od dnia", tX2(0), tX2(3), y, enWypelnienie.Lekkie)
                RamkaPojedyncza(g, enStandardFont.Tekst8B, prac.DataZatrudnienia, tX2(3), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)

                RamkaPojedyncza(g, "Na podstawie: " & Umow.RodzajWithDatyString, tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)

                RamkaPodwojna(g, "Wymiar czasu pracy", prac.WymiarEtatuString, tX2(0), tX2(1), tX2(4), y, HorizontalAlignment.Left)
                RamkaAddWysokosc(y)
                RamkaPodwojna(g, "stanowisko", prac.Field("stanowisko", ""), tX2(0), tX2(1), tX2(4), y, HorizontalAlignment.Left)
                RamkaAddWysokosc(y)

                y += 5
        End Select

        ' ile.mies, ile.mies.cofnij and za.rok default to 0 for the types not given them.
        miesT = CType(Parameters("ile.mies", 0), Integer)
        miesTT = CType(Parameters("ile.mies.cofnij", 0), Integer)
        zap2 = CType(Parameters("za.rok", 0), Integer)
        ' Only type 1 uses ile.mies.cofnij, which moves the whole window back. Example: rok 2024,
        ' miesiac 3, ile.mies 3 and cofnij 1 give 1 Nov 2023 to 31 Jan 2024. With cofnij 0 the
        ' window is 1 Dec 2023 to 29 Feb 2024.
        If Typ = 1 Then
            dataod = DateSerial(rok, mies, 1).AddMonths(-(miesT + miesTT))
            ' The start never falls before the hire date. The end stays where it is, so a recent
            ' hire gets a shorter window than ile.mies months.
            If prac.DataZatrudnienia > dataod Then
                dataod = prac.DataZatrudnienia
            End If
            ' DateSerial rolls a month of 0 or less back into the year before. For example,
            ' miesiac 1 with cofnij 0 gives DateSerial(rok, 0, 1), which is 1 December of the
            ' previous year. The next line moves to the last day of that month.
            datado = DateSerial(rok, mies - 1 - miesTT, 1)
            datado = DateSerial(datado.Year, datado.Month, DateTime.DaysInMonth(datado.Year, datado.Month))
        Else
            ' The other types count back ile.mies whole months from the first of the report month
            ' and end on the last day of the month before it. Types 6, 8 and 10 then replace both
            ' dates with the dataod and datado parameters below.
            dataod = DateSerial(rok, mies, 1).AddMonths(-miesT)
            If prac.DataZatrudnienia > dataod Then
                dataod = prac.DataZatrudnienia
            End If
            datado = DateSerial(rok, mies - 1, 1)
            datado = DateSerial(datado.Year, datado.Month, DateTime.DaysInMonth(datado.Year, datado.Month))
        End If
        ' The left frame drawn after the body runs from this y.
        zap1 = y

        ' Period header of the earnings section. Type 5 has no such header, and type 9 prints a
        ' year instead of dates.
        Select Case Typ
            Case 1, 2, 3
                Select Case Typ
                    Case 1
                        RamkaGrupujacaGorna(g, "WYNAGRODZENIE (przychody) średnie", y, tX2(4), HorizontalAlignment.Left)
                    Case Else
                        RamkaGrupujacaGorna(g, "WYNAGRODZENIE (przychody)", y, tX2(4), HorizontalAlignment.Left)
                End Select
                If koniec Then
                    RamkaPodwojna(g, "W okresie od", dataod, tX2(0), tX2(1), tX2(2), y, HorizontalAlignment.Left)
                    RamkaPodwojna(g, "do", datado, tX2(2), tX2(3), tX2(4), y, HorizontalAlignment.Left)
                Else
                    RamkaPodwojna(g, "Za okres od", dataod, tX2(0), tX2(1), tX2(2), y, HorizontalAlignment.Left)
                    RamkaPodwojna(g, "okres do", datado, tX2(2), tX2(3), tX2(4), y, HorizontalAlignment.Left)
                End If
                RamkaAddWysokosc(y)
            Case 5
            ' dataod and datado are assigned from the parameters by implicit conversion. A missing
            ' parameter yields "", which does not convert to a date, so the assignment throws.
            Case 6, 8
                RamkaGrupujacaGorna(g, "WYNAGRODZENIE (przychody)", y, tX2(4), HorizontalAlignment.Left)
                dataod = Parameters("dataod", "")
                datado = Parameters("datado", "")
                If koniec Then
                    RamkaPodwojna(g, "W okresie od", dataod, tX2(0), tX2(1), tX2(2), y, HorizontalAlignment.Left)
                    RamkaPodwojna(g, "do", datado, tX2(2), tX2(3), tX2(4), y, HorizontalAlignment.Left)
                Else
                    RamkaPodwojna(g, "Za okres od", dataod, tX2(0), tX2(1), tX2(2), y, HorizontalAlignment.Left)
                    RamkaPodwojna(g, "okres do", datado, tX2(2), tX2(3), tX2(4), y, HorizontalAlignment.Left)
                End If
                RamkaAddWysokosc(y)
            Case 7
                RamkaGrupujacaGorna(g, "WYNAGRODZENIE (przychody) średnie", y, tX2(4), HorizontalAlignment.Left)
                RamkaPodwojna(g, "Za okres od", dataod, tX2(0), tX2(1), tX2(2), y, HorizontalAlignment.Left)
                RamkaPodwojna(g, "okres do", datado, tX2(2), tX2(3), tX2(4), y, HorizontalAlignment.Left)
                RamkaAddWysokosc(y)
            Case 9
                RamkaGrupujacaGorna(g, "Oświadczam, że wysokość składki na ubezpieczenie zdrowotne wynosiły", y, tX2(4), HorizontalAlignment.Left)
                If koniec Then
                    ' zap2 is the za.rok year and is the only value printed in this row.
                    RamkaPodwojna(g, "Wypłacone w roku", zap2, tX2(0), tX2(1), tX2(2), y, HorizontalAlignment.Left)
                Else
                    RamkaPodwojna(g, "Należne za rok", zap2, tX2(0), tX2(1), tX2(2), y, HorizontalAlignment.Left)
                End If
                RamkaAddWysokosc(y)
            Case 10
                dataod = Parameters("dataod", "")
                datado = Parameters("datado", "")
                RamkaGrupujacaGorna(g, "WYNAGRODZENIE (przychody)", y, tX2(4), HorizontalAlignment.Left)
                RamkaPodwojna(g, "Za okres od", dataod, tX2(0), tX2(1), tX2(2), y, HorizontalAlignment.Left)
                RamkaPodwojna(g, "okres do", datado, tX2(2), tX2(3), tX2(4), y, HorizontalAlignment.Left)
                RamkaAddWysokosc(y)
            Case Else
                RamkaGrupujacaGorna(g, "WYNAGRODZENIE (przychody)", y, tX2(4), HorizontalAlignment.Left)
                RamkaPodwojna(g, "Za okres od", dataod, tX2(0), tX2(1), tX2(2), y, HorizontalAlignment.Left)
                RamkaPodwojna(g, "okres do", datado, tX2(2), tX2(3), tX2(4), y, HorizontalAlignment.Left)
                RamkaAddWysokosc(y)
        End Select
        ' The 2 covers the section's top line and the period row. The branches below add the rows
        ' they draw, because the left frame's height is taken from this count.
        ileLinii = 2
        Select Case Typ
            Case 1
                Dim tytul() As String = New String() {"Okres", "Brutto", "Netto"}
                Dim tY() As HorizontalAlignment = New HorizontalAlignment() {HorizontalAlignment.Center, HorizontalAlignment.Right, HorizontalAlignment.Right}
                Dim kolumny() As Integer = New Integer() {0, 200, 400, 600}

                ' Rows 0 to miesT - 1 hold the months and row miesT holds the average. The columns
                ' are period, gross and net.
                Dim dane(miesT + 1, 2) As String
                Dim sumahip, sumahis As Decimal
                sumahip = 0 : sumahis = 0
                Dim wyn, wyn2 As Decimal

                ' The months run backwards. i = 0 is miesTT + 1 months before the report month, so
                ' miesiac 3 of 2024 with cofnij 1 gives the rows 1/2024, 12/2023 and 11/2023.
                For i As Integer = 0 To miesT - 1
                    DostosujRokMies(rok, mies, i + 1 + miesTT, zRok, zMies)

                    ' Gross and net are read with the same arguments except the component kind.
                    ' The month passed is zMies + 1, one past the month shown in the row.
                    wyn = LogicPlace.SrednieMiesieczneWynagrodzenie(enSkladnikiTraktujJako.WynagrodzenieZaOkresWyplata, pracid, zRok, zMies + 1, 1, koniec)
                    wyn2 = LogicPlace.SrednieMiesieczneWynagrodzenie(enSkladnikiTraktujJako.WynagrodzenieNetto, pracid, zRok, zMies + 1, 1, koniec)

                    sumahip += wyn
                    sumahis += wyn2
                    dane(i, 0) = zMies & "/" & zRok
                    dane(i, 1) = fmtNumber(wyn, 2)
                    dane(i, 2) = fmtNumber(wyn2, 2)
                Next
                ' Plain mean of the monthly values, where a month with no pay counts as zero.
                ' ile.mies must be at least 1, because a Decimal division by zero throws.
                sumahip = sumahip / miesT
                sumahis = sumahis / miesT
                dane(miesT, 0) = "Średnia za cały okres"
                dane(miesT, 1) = fmtNumber(sumahip, 2)
                dane(miesT, 2) = fmtNumber(sumahis, 2)

                RamkaTabela(g, tytul, kolumny, tY, dane, 23, y)

                ' Counts the table header, the miesT month rows and the average row.
                ileLinii += miesT + 2

                ' An empty string means no seizures. Otherwise the returned text is printed line
                ' by line under the heading sentence.
                uwagi = LogicKadry.ZajeciaKomorniczeSt2r(pracid)
                If uwagi = "" Then
                    RamkaPojedyncza(g, "Wynagrodzenie powyższe nie jest obciążone z tytułu wyroków sądowych lub innych tytułów", tX2(0), tX2(4), y, enWypelnienie.Brak)
                    RamkaAddWysokosc(y)
                    ileLinii += 1
                Else
                    RamkaPojedyncza(g, "Wynagrodzenie powyższe jest obciążone z tytułu wyroków sądowych lub innych tytułów", tX2(0), tX2(4), y, enWypelnienie.Brak)
                    RamkaAddWysokosc(y)

                    ' Splits on carriage returns only and removes the leftover line feeds, so "A"
                    ' & vbCrLf & "B" gives the rows "A" and "B". A trailing vbCrLf adds an empty
                    ' row, which is still counted below.
                    For Each u As String In uwagi.Split(CType(vbCr, Char))
                        RamkaPojedyncza(g, u.Replace(vbLf, "").Replace(vbCr, ""), tX2(0), tX2(4), y, enWypelnienie.Brak)
                        RamkaAddWysokosc(y)
                    Next
                    ' One row for the heading sentence plus one per split piece, matching the rows
                    ' drawn above.
                    ileLinii += 1 + uwagi.Split(CType(vbCr, Char)).Length
                End If
            Case 2
                ' Amounts use the Kasowa basis when koniec is set and Wyplata otherwise. Types 3,
                ' 6, 8 and 9 make the same choice.
                Dim TypSkl As enSkladnikiWedlugTypu
                If koniec Then
                    TypSkl = enSkladnikiWedlugTypu.Kasowa
                Else
                    TypSkl = enSkladnikiWedlugTypu.Wyplata
                End If
                If koniec Then
                    RamkaPojedyncza(g, "Przychody w okresie", tX2(0), tX2(4), y, enWypelnienie.Brak)
                Else
                    RamkaPojedyncza(g, "Przychody za okres", tX2(0), tX2(4), y, enWypelnienie.Brak)
                End If
                RamkaAddWysokosc(y)
                ileLinii += 1

                Dim tytul() As String = New String() {"Okres", "Brutto", "Zus skł. społ.", "Koszty UP", "Dochód-Netto"}
                Dim tY() As HorizontalAlignment = New HorizontalAlignment() {HorizontalAlignment.Center, HorizontalAlignment.Right, HorizontalAlignment.Right, HorizontalAlignment.Right, HorizontalAlignment.Right}
                Dim kolumny() As Integer = New Integer() {0, 100, 240, 380, 520, 680}

                ' miesT month rows come first, then Suma at index miesT and Średnia at miesT + 1.
                Dim dane(miesT + 2, 4) As String
                Dim suma(3) As Decimal
                Dim wyn, zusSzZd, kosztyUp As Decimal
                Dim netto As Decimal

                For i As Integer = 0 To miesT - 1
                    ' Type 2 starts from the month before the report month, with no cofnij shift.
                    ' miesiac 3 of 2024 with ile.mies 3 gives 2/2024, 1/2024 and 12/2023.
                    DostosujRokMies(rok, mies, i + 1, zRok, zMies)

                    wyn = LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.WynagrodzenieZaOkresWyplata, zRok, zMies, zMies, TypSkl, enOkresTyp.MR, False, 0, "")
                    zusSzZd = LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.ZUS_do_koszt, zRok, zMies, zMies, TypSkl, enOkresTyp.MR, False, 0, "")
                    kosztyUp = LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.KosztyUP, zRok, zMies, zMies, TypSkl, enOkresTyp.MR, False, 0, "")
                    ' Net is computed here as gross minus the ZUS amount minus the costs. Type 3
                    ' reads its net column from payroll instead.
                    netto = wyn - zusSzZd - kosztyUp

                    dane(i, 0) = zMies & "/" & zRok
                    dane(i, 1) = fmtNumber(wyn, 2)
                    dane(i, 2) = fmtNumber(zusSzZd, 2)
                    dane(i, 3) = fmtNumber(kosztyUp, 2)
                    dane(i, 4) = fmtNumber(netto, 2)
                    suma(0) += wyn
                    suma(1) += zusSzZd
                    suma(2) += kosztyUp
                    suma(3) += netto
                Next
                dane(miesT, 0) = "Suma"
                dane(miesT, 1) = fmtNumber(suma(0), 2)
                dane(miesT, 2) = fmtNumber(suma(1), 2)
                dane(miesT, 3) = fmtNumber(suma(2), 2)
                dane(miesT, 4) = fmtNumber(suma(3), 2)

                dane(miesT + 1, 0) = "Średnia"
                ' Averages are taken over ile.mies months, including months with no amounts.
                dane(miesT + 1, 1) = fmtNumber(suma(0) / miesT, 2)
                dane(miesT + 1, 2) = fmtNumber(suma(1) / miesT, 2)
                dane(miesT + 1, 3) = fmtNumber(suma(2) / miesT, 2)
                dane(miesT + 1, 4) = fmtNumber(suma(3) / miesT, 2)

                RamkaTabela(g, tytul, kolumny, tY, dane, 23, y)

                ' Counts the table header, the miesT month rows, Suma and Średnia.
                ileLinii += miesT + 3
            Case 3
                Dim TypSkl As enSkladnikiWedlugTypu
                If koniec Then
                    TypSkl = enSkladnikiWedlugTypu.Kasowa
                Else
                    TypSkl = enSkladnikiWedlugTypu.Wyplata
                End If
                If koniec Then
                    RamkaPojedyncza(g, "Przychody w okresie", tX2(0), tX2(4), y, enWypelnienie.Brak)
                Else
                    RamkaPojedyncza(g, "Przychody za okres", tX2(0), tX2(4), y, enWypelnienie.Brak)
                End If
                RamkaAddWysokosc(y)
                ileLinii += 1

                Dim tytul() As String = New String() {"Okres", "Brutto", "Zus skł.społ.", "Podatek", "Skł. zdrow.", "Netto"}
                Dim tY() As HorizontalAlignment = New HorizontalAlignment() {HorizontalAlignment.Center, HorizontalAlignment.Right, HorizontalAlignment.Right, HorizontalAlignment.Right, HorizontalAlignment.Right, HorizontalAlignment.Right}
                Dim kolumny() As Integer = New Integer() {0, 90, 210, 330, 450, 560, 680}

                Dim dane(miesT + 2, 5) As String
                Dim suma(4) As Decimal
                For i As Integer = 0 To miesT - 1
                    DostosujRokMies(rok, mies, i + 1, zRok, zMies)
                    dane(i, 0) = zMies & "/" & zRok
                    dane(i, 1) = fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.WynagrodzenieZaOkresWyplata, zRok, zMies, zMies, TypSkl, enOkresTyp.MR, False, 0, ""), 2)
                    dane(i, 2) = fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.ZUS_do_koszt, zRok, zMies, zMies, TypSkl, enOkresTyp.MR, False, 0, ""), 2)
                    dane(i, 3) = fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.ZaliczkaNaPODATEK, zRok, zMies, zMies, TypSkl, enOkresTyp.MR, False, 0, ""), 2)
                    dane(i, 4) = fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.ZUS_skladkazdrow_pobrana, zRok, zMies, zMies, TypSkl, enOkresTyp.MR, False, 0, ""), 2)
                    dane(i, 5) = fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.WynagrodzenieNetto, zRok, zMies, zMies, TypSkl, enOkresTyp.MR, False, 0, ""), 2)

                    ' The sums add the formatted cells back through implicit string-to-Decimal
                    ' conversion. They therefore total the values as printed, whereas type 2 sums
                    ' the raw amounts.
                    suma(0) += dane(i, 1)
                    suma(1) += dane(i, 2)
                    suma(2) += dane(i, 3)
                    suma(3) += dane(i, 4)
                    suma(4) += dane(i, 5)
                Next
                dane(miesT, 0) = "Suma"
                dane(miesT, 1) = fmtNumber(suma(0), 2)
                dane(miesT, 2) = fmtNumber(suma(1), 2)
                dane(miesT, 3) = fmtNumber(suma(2), 2)
                dane(miesT, 4) = fmtNumber(suma(3), 2)
                dane(miesT, 5) = fmtNumber(suma(4), 2)

                dane(miesT + 1, 0) = "Średnia"
                dane(miesT + 1, 1) = fmtNumber(suma(0) / miesT, 2)
                dane(miesT + 1, 2) = fmtNumber(suma(1) / miesT, 2)
                dane(miesT + 1, 3) = fmtNumber(suma(2) / miesT, 2)
                dane(miesT + 1, 4) = fmtNumber(suma(3) / miesT, 2)
                dane(miesT + 1, 5) = fmtNumber(suma(4) / miesT, 2)

                RamkaTabela(g, tytul, kolumny, tY, dane, 23, y)

                ileLinii += miesT + 3
            ' Types 4 and 10 state that the employment continues and then list four kinds of
            ' absence in dataod to datado: sickness benefits, unpaid leave under the employment
            ' contract, care benefits and rehabilitation benefits. Type 4 uses the computed
            ' ile.mies window, and type 10 uses the dates taken from its parameters above.
            Case 4, 10
                RamkaPojedyncza(g, "Pracownik zatrudniony jest do dnia dzisiejszego.", tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)

                RamkaPojedyncza(g, "Składki na ubezpieczenie społeczne są odprowadzane.", tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)

                ileLinii += 2

                'nałuza ze zwolnieniem lekarskim
                Dim opis As String = ""
                ' The sentence prefix names the window: type 4 states the month count, and type 10
                ' refers to the chosen period.
                Select Case Typ
                    Case 4
                        opis = "W ostatnim(ch) " & miesT & " miesiącu(ach)"
                    Case 10
                        opis = "We wskazanym okresie "
                End Select
                Dim CP As New CzasPracy

                Dim dt As DataTable
                Dim tytul() As String
                Dim kolumny() As Integer

                ' Each query returns a DataTable of absence periods. When it has rows, the heading
                ' sentence is followed by a two-column date table and the count grows by rows + 3.
                ' Otherwise one negative sentence is printed and counted.
                dt = CP.NieobecnosciListDaty(pracid, dataod, datado, CzasPracy.enGrupyNieobecnosci.ZasilkiChorobowe, CzasPracy.enNieobecnosciTypy.Wszystkie, "")
                If dt.Rows.Count > 0 Then
                    RamkaPojedyncza(g, opis & " pracownik chorował w następujących okresach.", tX2(0), tX2(4), y, enWypelnienie.Brak)
                    RamkaAddWysokosc(y)
                    tytul = New String() {"Data od", "Data do"}
                    kolumny = New Integer() {0, 325, 680}
                    RamkaTabela(g, tytul, kolumny, Nothing, dt, 23, y, Nothing)
                    ileLinii += dt.Rows.Count + 3
                Else
                    RamkaPojedyncza(g, opis & " pracownik NIE chorował.", tX2(0), tX2(4), y, enWypelnienie.Brak)
                    RamkaAddWysokosc(y)
                    ileLinii += 1
                End If


                ' Only the unpaid-leave type tied to the employment contract is listed, not the
                ' whole group.
                dt = CP.NieobecnosciListDaty(pracid, dataod, datado, CzasPracy.enGrupyNieobecnosci.UrlopBezplatny, CzasPracy.enNieobecnosciTypy.UrBezpUOPUmowaOPrace, "")
                If dt.Rows.Count > 0 Then
                    RamkaPojedyncza(g, opis & " pracownik był na urlopie bezpłatnym w następujących okresach.", tX2(0), tX2(4), y, enWypelnienie.Brak)
                    RamkaAddWysokosc(y)
                    tytul = New String() {"Data od", "Data do"}
                    kolumny = New Integer() {0, 325, 680}
                    RamkaTabela(g, tytul, kolumny, Nothing, dt, 23, y, Nothing)
                    ileLinii += dt.Rows.Count + 3
                Else
                    RamkaPojedyncza(g, opis & " pracownik NIE był na urlopie bezpłatnym.", tX2(0), tX2(4), y, enWypelnienie.Brak)
                    RamkaAddWysokosc(y)
                    ileLinii += 1
                End If

                dt = CP.NieobecnosciListDaty(pracid, dataod, datado, CzasPracy.enGrupyNieobecnosci.ZasilkiOpiekuńcze, CzasPracy.enNieobecnosciTypy.Wszystkie, "")
                If dt.Rows.Count > 0 Then
                    RamkaPojedyncza(g, opis & " wystąpiły okresy nieskładkowe (zasiłek opiekuńczy)", tX2(0), tX2(4), y, enWypelnienie.Brak)
                    RamkaAddWysokosc(y)
                    tytul = New String() {"Data od", "Data do"}
                    kolumny = New Integer() {0, 325, 680}
                    RamkaTabela(g, tytul, kolumny, Nothing, dt, 23, y, Nothing)
                    ileLinii += dt.Rows.Count + 3
                Else
                    RamkaPojedyncza(g, opis & " NIE wystąpiły okresy nieskładkowe (zasiłek opiekuńczy).", tX2(0), tX2(4), y, enWypelnienie.Brak)
                    RamkaAddWysokosc(y)
                    ileLinii += 1
                End If

                dt = CP.NieobecnosciListDaty(pracid, dataod, datado, CzasPracy.enGrupyNieobecnosci.ZwolnienieRehabilitacyjne, CzasPracy.enNieobecnosciTypy.Wszystkie, "")
                If dt.Rows.Count > 0 Then
                    RamkaPojedyncza(g, opis & " wystąpiły okresy nieskładkowe (świadczenie rehabilitacyjne)", tX2(0), tX2(4), y, enWypelnienie.Brak)
                    RamkaAddWysokosc(y)
                    tytul = New String() {"Data od", "Data do"}
                    kolumny = New Integer() {0, 325, 680}
                    RamkaTabela(g, tytul, kolumny, Nothing, dt, 23, y, Nothing)
                    ileLinii += dt.Rows.Count + 3
                Else
                    RamkaPojedyncza(g, opis & " NIE wystąpiły okresy nieskładkowe (świadczenie rehabilitacyjne).", tX2(0), tX2(4), y, enWypelnienie.Brak)
                    RamkaAddWysokosc(y)
                    ileLinii += 1
                End If
            ' Income for dataod to datado as one figure. It is payroll wages plus the gross of the
            ' EmeryciRencisci, ZlecenieStudenckie and ZlecenieZwykle contract kinds. Zlecenie and
            ' Dzielo contracts are added only where KWOTA_zussklubezp is above zero.
            Case 6
                Dim TypSkl As enSkladnikiWedlugTypu
                If koniec Then
                    TypSkl = enSkladnikiWedlugTypu.Kasowa
                Else
                    TypSkl = enSkladnikiWedlugTypu.Wyplata
                End If
                Dim miesOd, miesDo As Integer
                ' Only dataod's year is used, and each date supplies just its month, so the range
                ' must lie within one calendar year. For example, 1 Nov 2023 to 28 Feb 2024 would
                ' ask for months 11 to 2 of 2023.
                dataod = CDate(Parameters("dataod", ""))
                rok = dataod.Year
                dataod = CDate(Parameters("dataod", ""))
                miesOd = dataod.Month
                datado = CDate(Parameters("datado", ""))
                miesDo = datado.Month

                Dim Kwota As Decimal
                ' The wage total is rounded to two places through fmtNumber and CDec before the
                ' contract amounts are added.
                Kwota = CDec(fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.WynagrodzenieZaOkresWyplata, rok, miesOd, miesDo, TypSkl, enOkresTyp.MR, False, 0, ""), 2))

                Kwota += LogicPlace.UZObliczoneGet(pracid, rok, miesOd, miesDo, enUmowaZleceiaTyp.EmeryciRencisci, TypSkl, "").Brutto
                Kwota += LogicPlace.UZObliczoneGet(pracid, rok, miesOd, miesDo, enUmowaZleceiaTyp.ZlecenieStudenckie, TypSkl, "").Brutto
                Kwota += LogicPlace.UZObliczoneGet(pracid, rok, miesOd, miesDo, enUmowaZleceiaTyp.ZlecenieZwykle, TypSkl, "").Brutto

                ' A text condition of the form " and column>0", passed only for the Zlecenie and
                ' Dzielo kinds.
                Dim WarunkiUZ As String = " and KWOTA_zussklubezp>0"
                Kwota += LogicPlace.UZObliczoneGet(pracid, rok, miesOd, miesDo, enUmowaZleceiaTyp.Zlecenie, TypSkl, WarunkiUZ).Brutto
                Kwota += LogicPlace.UZObliczoneGet(pracid, rok, miesOd, miesDo, enUmowaZleceiaTyp.Dzielo, TypSkl, WarunkiUZ).Brutto

                RamkaPojedyncza(g, "Łączny przychód w okresie wyniósł: " & Kwota, tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)

                ' Sickness pay is the sum of five payroll components over the same months, each
                ' rounded to two places before it is added. Kwota and kwota are one variable,
                ' because VB names ignore case.
                Kwota = CDec(fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.BIC_Chor_wynagrodz, rok, miesOd, miesDo, TypSkl, enOkresTyp.MR, False, 0, ""), 2))
                kwota += fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.Z_chorob, rok, miesOd, miesDo, TypSkl, enOkresTyp.MR, False, 0, ""), 2)
                kwota += fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.BIC_B_zus, rok, miesOd, miesDo, TypSkl, enOkresTyp.MR, False, 0, ""), 2)
                kwota += fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.BIC_B_firma, rok, miesOd, miesDo, TypSkl, enOkresTyp.MR, False, 0, ""), 2)
                kwota += fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.Z_wynagr_chor_obniz100, rok, miesOd, miesDo, TypSkl, enOkresTyp.MR, False, 0, ""), 2)

                ' A total of zero across all five components prints that the employee was not ill.
                ' Any other total is printed as the sickness amount.
                If kwota = 0 Then
                    RamkaPojedyncza(g, "W okresie tym pracownik nie chorował", tX2(0), tX2(4), y, enWypelnienie.Brak)
                    RamkaAddWysokosc(y)
                Else
                    RamkaPojedyncza(g, "W tym z tytułu wynagrodzenia za czas choroby pracownik otrzymał: " & kwota, tX2(0), tX2(4), y, enWypelnienie.Brak)
                    RamkaAddWysokosc(y)
                End If
                ' Counts the two sentences above.
                ileLinii += 2
            ' Average monthly gross and net of the contract given by umowa.id over dataod to
            ' datado. It always uses the Kasowa basis, divides by ile.mies and rounds to 0.01.
            Case 7 'o zarobkach z umów zleceń

                Dim sqlW As String = " and umowa_id=" & CLng(Parameters("umowa.id", ""))
                Dim BruttoSr, NettoSr As Decimal
                ' A window inside one year needs one query. A window that crosses a year end is
                ' split into dataod's month to December, then January to datado's month of rok.
                ' Example: 1 Nov 2023 to 31 Jan 2024 with rok 2024 and ile.mies 3 sums 11–12/2023
                ' and 1/2024, then divides by 3.
                If dataod.Year = datado.Year Then
                    Dim u = LogicPlace.UZObliczoneGet(pracid, dataod.Year, dataod.Month, datado.Month, enUmowaZleceiaTyp.Wszystkie, enSkladnikiWedlugTypu.Kasowa, sqlW)
                    BruttoSr = Common.Formating.Zaokr(u.Brutto / miesT, 0.01D)
                    NettoSr = Common.Formating.Zaokr(u.Netto / miesT, 0.01D)
                Else
                    Dim u = LogicPlace.UZObliczoneGet(pracid, dataod.Year, dataod.Month, 12, enUmowaZleceiaTyp.Wszystkie, enSkladnikiWedlugTypu.Kasowa, sqlW)
                    BruttoSr = u.Brutto
                    NettoSr = u.Netto
                    ' u is reused for the second query, while BruttoSr and NettoSr carry the first
                    ' query's totals until the division.
                    u = LogicPlace.UZObliczoneGet(pracid, rok, 1, datado.Month, enUmowaZleceiaTyp.Wszystkie, enSkladnikiWedlugTypu.Kasowa, sqlW)
                    BruttoSr = Common.Formating.Zaokr((BruttoSr + u.Brutto) / miesT, 0.01D)
                    NettoSr = Common.Formating.Zaokr((NettoSr + u.Netto) / miesT, 0.01D)
                End If

                RamkaPodwojna(g, "Brutto", BruttoSr, tX2(0), tX2(1), tX2(2), y, HorizontalAlignment.Left)
                RamkaPodwojna(g, "Netto", NettoSr, tX2(2), tX2(3), tX2(4), y, HorizontalAlignment.Left)

                RamkaAddWysokosc(y)
            ' Uses the same income composition as type 6, but prints one row per month from
            ' dataod's month to datado's, all in dataod's year. A single sickness-pay row for the
            ' whole range follows.
            Case 8
                Dim TypSkl As enSkladnikiWedlugTypu
                If koniec Then
                    TypSkl = enSkladnikiWedlugTypu.Kasowa
                Else
                    TypSkl = enSkladnikiWedlugTypu.Wyplata
                End If
                Dim miesOd, miesDo As Integer
                dataod = CDate(Parameters("dataod", ""))
                rok = dataod.Year
                dataod = CDate(Parameters("dataod", ""))
                miesOd = dataod.Month
                datado = CDate(Parameters("datado", ""))
                miesDo = datado.Month

                Dim Kwota As Decimal
                ' Wages are rounded to two places per month before that month's contract amounts
                ' are added.
                For nrMies As Integer = miesOd To miesDo
                    Kwota = CDec(fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.WynagrodzenieZaOkresWyplata, rok, nrMies, nrMies, TypSkl, enOkresTyp.MR, False, 0, ""), 2))
                    Kwota += LogicPlace.UZObliczoneGet(pracid, rok, nrMies, nrMies, enUmowaZleceiaTyp.EmeryciRencisci, TypSkl, "").Brutto
                    Kwota += LogicPlace.UZObliczoneGet(pracid, rok, nrMies, nrMies, enUmowaZleceiaTyp.ZlecenieStudenckie, TypSkl, "").Brutto
                    Kwota += LogicPlace.UZObliczoneGet(pracid, rok, nrMies, nrMies, enUmowaZleceiaTyp.ZlecenieZwykle, TypSkl, "").Brutto

                    Dim WarunkiUZ As String = " and KWOTA_zussklubezp>0"
                    Kwota += LogicPlace.UZObliczoneGet(pracid, rok, nrMies, nrMies, enUmowaZleceiaTyp.Zlecenie, TypSkl, WarunkiUZ).Brutto
                    Kwota += LogicPlace.UZObliczoneGet(pracid, rok, nrMies, nrMies, enUmowaZleceiaTyp.Dzielo, TypSkl, WarunkiUZ).Brutto

                    If koniec Then
                        RamkaPojedyncza(g, "W miesiącu " & nrMies & ": " & Kwota, tX2(0), tX2(4), y, enWypelnienie.Brak)
                    Else
                        RamkaPojedyncza(g, "Za miesiąc " & nrMies & ": " & Kwota, tX2(0), tX2(4), y, enWypelnienie.Brak)
                    End If
                    RamkaAddWysokosc(y)
                    ileLinii += 1
                Next
                Kwota = CDec(fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.BIC_Chor_wynagrodz, rok, miesOd, miesDo, TypSkl, enOkresTyp.MR, False, 0, ""), 2))
                kwota += fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.Z_chorob, rok, miesOd, miesDo, TypSkl, enOkresTyp.MR, False, 0, ""), 2)
                kwota += fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.BIC_B_zus, rok, miesOd, miesDo, TypSkl, enOkresTyp.MR, False, 0, ""), 2)
                kwota += fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.BIC_B_firma, rok, miesOd, miesDo, TypSkl, enOkresTyp.MR, False, 0, ""), 2)
                kwota += fmtNumber(LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.Z_wynagr_chor_obniz100, rok, miesOd, miesDo, TypSkl, enOkresTyp.MR, False, 0, ""), 2)

                If kwota = 0 Then
                    RamkaPojedyncza(g, "W okresie tym pracownik nie chorował", tX2(0), tX2(4), y, enWypelnienie.Brak)
                Else
                    RamkaPojedyncza(g, "W tym z tytułu wynagrodzenia za czas choroby pracownik otrzymał: " & kwota, tX2(0), tX2(4), y, enWypelnienie.Brak)
                End If
                RamkaAddWysokosc(y)
                ileLinii += 1

            ' Yearly totals for months 1 to 12 of za.rok: the health contribution charged, the
            ' part deducted from the tax advance and the part collected from pay. Each total is
            ' then increased by the contract figures for the same year.
            Case 9
                Dim TypSkl As enSkladnikiWedlugTypu
                If koniec Then
                    TypSkl = enSkladnikiWedlugTypu.Kasowa
                Else
                    TypSkl = enSkladnikiWedlugTypu.Wyplata
                End If
                Dim zus_sk_zdr_nal As Decimal = LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.ZUS_skl_zdrow, zap2, 1, 12, TypSkl, enOkresTyp.MR, False, 0, "")
                Dim zus_sk_zdr_nal_pod As Decimal = LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.Zus_skl_zdrow_odl_od_zal_na_pod, zap2, 1, 12, TypSkl, enOkresTyp.MR, False, 0, "")
                Dim zus_sk_zdr_pot As Decimal = LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.ZUS_skladkazdrow_pobrana, zap2, 1, 12, TypSkl, enOkresTyp.MR, False, 0, "")

                ' Contract figures are read on the Wyplata basis whatever koniec says. Their
                ' ZUSSKL_zdrownalicz is added to both the charged total and the collected total.
                Dim zPom = LogicPlace.UZObliczoneGet(pracid, zap2, 1, 12, enUmowaZleceiaTyp.Wszystkie, enSkladnikiWedlugTypu.Wyplata, "")
                zus_sk_zdr_nal += zPom.ZUSSKL_zdrownalicz
                zus_sk_zdr_nal_pod += zPom.ZUSSKL_zdrowodlicz
                zus_sk_zdr_pot += zPom.ZUSSKL_zdrownalicz

                RamkaPojedyncza(g, "Składka zdrowotna naliczona (w wysokości: " & fmtNumber(zdr_proc, 2) & "% podstawy naliczenia) wyniosła: " & fmtNumber(zus_sk_zdr_nal, 2), tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)
                RamkaPojedyncza(g, "Część składki zdrowotnej odliczonej od zaliczki na podatek (max.w wysokości: " & fmtNumber(zdr_proc_pod, 2) & "% podstawy naliczenia)", tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)
                RamkaPojedyncza(g, " wyniosła: " & fmtNumber(zus_sk_zdr_nal_pod, 2), tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)
                RamkaPojedyncza(g, "Składka zdrowotna pobrana z wynagrodzenia pracownika wyniosła: " & fmtNumber(zus_sk_zdr_pot, 2), tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)
                ' Assigned rather than added, so the starting 2 is dropped and the left frame gets
                ' 5 rows.
                ileLinii = 5
        End Select

        ' Family benefits, for types 2 and 3 only. For each benefit the three months before the
        ' report month are tried newest first, and the loop stops at the first positive amount,
        ' which is printed as the monthly figure. Every read uses the Kasowa basis. Example:
        ' miesiac 3 of 2024 tries 2/2024, 1/2024 and 12/2023.
        Select Case Typ
            Case 2, 3
                Dim kwota As Decimal = 0
                Dim rodzaj As Integer = 0
                For i As Integer = 0 To 2
                    DostosujRokMies(rok, mies, i + 1, zRok, zMies)
                    kwota = LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.ZAS_Rodzinny, zRok, zMies, zMies, enSkladnikiWedlugTypu.Kasowa, enOkresTyp.MR, False, 0, "")
                    ' rodzaj is read with fixed arguments, so it does not depend on the month
                    ' being tried. It is printed before "dziecko(ci)".
                    rodzaj = LogicPlace.SkladnikPracGet(pracid, enSkladnikiTraktujJako.ZAS_Rodzinny, -1, DateTime.MinValue, 0).Typ
                    If kwota > 0 Then Exit For
                Next
                Dim ciag As String = ""
                If kwota > 0 Then
                    ciag = "Pracownik pobiera zasiłek rodzinny na " & rodzaj & " dziecko(ci) w kwocie " & Common.Formating.FormatToDecimal(kwota) & " zł miesięcznie."
                Else
                    ciag = "Pracownik nie pobiera zasiłku rodzinnego"
                End If
                RamkaPojedyncza(g, ciag, tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)


                kwota = 0
                rodzaj = 0
                For i As Integer = 0 To 2
                    DostosujRokMies(rok, mies, i + 1, zRok, zMies)
                    kwota = LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.Z_sam_wychow_dzieck, zRok, zMies, zMies, enSkladnikiWedlugTypu.Kasowa, enOkresTyp.MR, False, 0, "")
                    rodzaj = LogicPlace.SkladnikPracGet(pracid, enSkladnikiTraktujJako.Z_sam_wychow_dzieck, -1, DateTime.MinValue, 0).Typ
                    ' Two components are combined here: both their amounts and their Typ values
                    ' are summed.
                    kwota += LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.Zas_wych_zdalne, zRok, zMies, zMies, enSkladnikiWedlugTypu.Kasowa, enOkresTyp.MR, False, 0, "")
                    rodzaj += LogicPlace.SkladnikPracGet(pracid, enSkladnikiTraktujJako.Zas_wych_zdalne, -1, DateTime.MinValue, 0).Typ
                    If kwota > 0 Then Exit For
                Next
                If kwota > 0 Then
                    ciag = "Pracownik pobiera dod. z tyt. kształcenia i rehab. dziecka niepełnospraw. na " & rodzaj & " dziecko(ci) w kwocie " & Common.Formating.FormatToDecimal(kwota) & " zł mies."
                Else
                    ciag = "Pracownik nie pobiera dodatku z tytułu kształcenia i rehabilitacji dziecka niepełnosprawnego."
                End If
                RamkaPojedyncza(g, ciag, tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)

                kwota = 0
                rodzaj = 0
                For i As Integer = 0 To 2
                    DostosujRokMies(rok, mies, i + 1, zRok, zMies)
                    kwota = LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.Z_sam_naucz_szkola, zRok, zMies, zMies, enSkladnikiWedlugTypu.Kasowa, enOkresTyp.MR, False, 0, "")
                    rodzaj = LogicPlace.SkladnikPracGet(pracid, enSkladnikiTraktujJako.Z_sam_naucz_szkola, -1, DateTime.MinValue, 0).Typ
                    kwota += LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.Zas_naucz_szkola, zRok, zMies, zMies, enSkladnikiWedlugTypu.Kasowa, enOkresTyp.MR, False, 0, "")
                    rodzaj += LogicPlace.SkladnikPracGet(pracid, enSkladnikiTraktujJako.Zas_naucz_szkola, -1, DateTime.MinValue, 0).Typ
                    If kwota > 0 Then Exit For
                Next
                If kwota > 0 Then
                    ciag = "Pracownik pobiera dod. z tyt. podjęcia nauki w szkole poza miejsc. zamieszk. na " & rodzaj & " dziecko(ci) w kwocie " & Common.Formating.FormatToDecimal(kwota) & " zł mies."
                Else
                    ciag = "Pracownik nie pobiera dodatku z tytułu podjęcia nauki w szkole poza miejscem zamieszkania."
                End If
                RamkaPojedyncza(g, ciag, tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)


                ' This sentence prints no count, so only the amount is read.
                kwota = 0
                For i As Integer = 0 To 2
                    DostosujRokMies(rok, mies, i + 1, zRok, zMies)
                    kwota = LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.ZASILEK_PIELEGNACYJNY, zRok, zMies, zMies, enSkladnikiWedlugTypu.Kasowa, enOkresTyp.MR, False, 0, "")
                    If kwota > 0 Then Exit For
                Next
                If kwota > 0 Then
                    ciag = "Pracownik pobiera zasiłek pielęgnacyjny w kwocie " & Common.Formating.FormatToDecimal(kwota) & " zł miesięcznie."
                Else
                    ciag = "Pracownik nie pobiera zasiłku pielęgnacyjnego."
                End If
                RamkaPojedyncza(g, ciag, tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)

                kwota = 0
                For i As Integer = 0 To 2
                    DostosujRokMies(rok, mies, i + 1, zRok, zMies)
                    kwota = LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.ZASILEK_WYCHOWAWCZY, zRok, zMies, zMies, enSkladnikiWedlugTypu.Kasowa, enOkresTyp.MR, False, 0, "")
                    kwota += LogicPlace.GetObliczonaKwotaExt(pracid, enSkladnikiTraktujJako.Z_wych_pobrany_dzie_zmar, zRok, zMies, zMies, enSkladnikiWedlugTypu.Kasowa, enOkresTyp.MR, False, 0, "")
                    If kwota > 0 Then Exit For
                Next
                If kwota > 0 Then
                    ciag = "Pracownik pobiera zasiłek wychowawczy w kwocie " & Common.Formating.FormatToDecimal(kwota) & " zł miesięcznie."
                Else
                    ciag = "Pracownik nie pobiera zasiłku wychowawczego."
                End If
                RamkaPojedyncza(g, ciag, tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)

                ' Counts the five benefit sentences.
                ileLinii += 5
        End Select
        ' Left frame over the earnings section, starting at zap1 with a height of 19 per counted
        ' row. Its number is 2 when there is no contract block and 3 otherwise. Type 5 has no
        ' earnings section and gets no frame.
        Select Case Typ
            Case 6, 8, 9
                RamkaGrupujacaLewa(g, 2, zap1, ileLinii * 19)
            Case 5
            Case Else
                RamkaGrupujacaLewa(g, 3, zap1, ileLinii * 19)
        End Select

        y += 5
        'InputBox:
        uwagi = ""
        ' The note asked in Init. Cancel returns an empty string, the same as no
        ' note, and then the note box and its two extra rows are left out.
        uwagi = Me.Uwagi
        ' Row count of the other-information frame, with 2 extra rows when a note follows. Type 9
        ' draws no such frame.
        Dim iloscL As Integer = 0
        If uwagi <> "" Then iloscL = 2
        Select Case Typ
            Case 1, 2, 3
                iloscL += 4
                ' Numbered 4, after the contract block (2) and the earnings frame (3).
                RamkiGrupujace(g, 4, "INNE INFORMACJE", y, CType(iloscL, enRamkiIloscWierszy), tX2(4))
            Case 4, 10
                iloscL += 4
                RamkiGrupujace(g, 4, "INNE INFORMACJE", y, CType(iloscL, enRamkiIloscWierszy), tX2(4))
            Case 5
                iloscL += 4
                ' Type 5 has no earnings section, so this frame is section 3.
                RamkiGrupujace(g, 3, "INNE INFORMACJE", y, CType(iloscL, enRamkiIloscWierszy), tX2(4))
            Case 6, 8 'przychód emeryta 
                iloscL += 3
                ' Types 6 and 8 have no contract block, so this frame is section 3.
                RamkiGrupujace(g, 3, "INNE INFORMACJE", y, CType(iloscL, enRamkiIloscWierszy), tX2(4))
            Case 7
                iloscL += 3
                RamkiGrupujace(g, 4, "INNE INFORMACJE", y, CType(iloscL, enRamkiIloscWierszy), tX2(4))
        End Select
        Select Case Typ
            Case 5
                RamkaPojedyncza(g, "Składki na ubezpieczenie społeczne oraz ubezpieczenie zdrowotne są odprowadzane", tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)
        End Select
        Select Case Typ
            Case 6, 8, 9
            Case Else
                RamkaPojedyncza(g, "Zakład nie znajduje się w stanie upadłości", tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)
        End Select

        Select Case Typ
            Case 6, 7, 8, 9
            Case Else
                Dim ciag As String = "Pracownik"
                ' Checked at the date given in the data parameter. "nie" is inserted when the
                ' employee is not in a notice period.
                If Not LogicKadry.PracownikWOkresieWypowiedzenia(pracid, Parameters("data", "")) Then
                    ciag &= " nie"
                End If
                ciag &= " znajduje się w okresie wypowiedzenia umowy"
                RamkaPojedyncza(g, ciag, tX2(0), tX2(4), y, enWypelnienie.Brak)
                RamkaAddWysokosc(y)
        End Select
        Select Case Typ
            Case 1, 2, 3, 7
                RamkaPojedyncza(g, "Niniejsze zaświadczenie wydaje się na prośbę w/w pracownika", tX2(0), tX2(4), y, enWypelnienie.Brak)
            Case 4, 6, 8, 10
                ' Pension number from the employee record, printed for the same four types that
                ' show the firm data block in the title.
                RamkaPodwojna(g, "Numer emerytury / renty", prac.Field("numeremerytrent", ""), tX2(0), tX2(3), tX2(4), y, HorizontalAlignment.Left)
        End Select
        ' This runs for every type, so types 5 and 9, which draw nothing in the Select above,
        ' still move down one row.
        RamkaAddWysokosc(y)
        If uwagi <> "" Then
            ' The note box starts at x 23, ends at the frame edge (680) and is 38 high. y moves past it by the
            ' same 38 whatever the length of the text.
            Dim rect As New Rectangle(23, y, tX2(4) - 23, 38)
            DrawStringWrap(g, uwagi, Fonts(enStandardFont.Tekst8), Brushes.Black, rect, 1, -1)
            y += 38
        End If

        ' Leaves space above the signature line.
        y += 80
        Podpisy(g, "pieczątka i podpis osoby reprezentującej zakład pracy", y, 0, 50)
    End Sub

    ''' <summary>
    ''' Returns the year and month that lie Minus months before Rok/Mies, for Mies from 1 to 12 and
    ''' Minus of 0 or more. Whole years are taken off first, then the remainder comes off the month,
    ''' borrowing a year when the month drops below 1. Examples: 3/2024 minus 5 gives 10/2023, minus
    ''' 13 gives 2/2023, and minus 12 gives 3/2023.
    ''' </summary>
    Private Sub DostosujRokMies(ByVal Rok As Integer, ByVal Mies As Integer, ByVal Minus As Integer, ByRef RetRok As Integer, ByRef RetMies As Integer)

        RetRok = Rok
        ' The test is strictly greater, so exactly 12 is left to the month step below, which
        ' borrows the year itself.
        While Minus > 12
            RetRok -= 1
            Minus = Minus - 12
        End While

        RetMies = Mies - Minus
        ' RetMies is at least Mies - 12 at this point, so one borrow is enough: -9 becomes 3 of
        ' the year before.
        If RetMies < 1 Then
            RetMies = 12 + RetMies
            RetRok -= 1
        End If
    End Sub
End Class
