' Builds the RMUA report as one printed page per employee, month and insurance-code variant that
' has any data. Init reads the year, month and selection parameters, gets the employee IDs, and
' for each employee and month calls GenerateRmuaForPrac. That method builds up to three
' PracRmuaPage entries, fills each through rmua_mies_oblicz and keeps only non-empty ones in
' PracRmuaCol. rmua_mies_oblicz stores the month and employee in _pl_mies and _PL_pracID before
' any GetObliczonaKwota call, because that helper reads them. PrintDetail then draws entry
' CurrentPage through DrukujRmuaPage, and PrintEndPage stops once MaxPage, set by Init to the
' collection count, has been drawn.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common

Public Class prRMUA
    Inherits Print


    'Lista stron
    Private Class PracRmuaPage
        Public PracID As Long
        Public Mies As Integer
        Public Kod As String
        ''' <summary>
        ''' A structure held by value; rmua_mies_oblicz fills this field in place through its ByRef
        ''' parameter.
        ''' </summary>
        Public RMUAkwoty As sRMUAkwoty
        ''' <summary>
        ''' Init sets this on the final collected page after each employee, so only that employee's
        ''' final page prints the payer statement and signature blocks.
        ''' </summary>
        Public Last As Boolean

        Public Sub PracRmuaMies()

            Last = False

        End Sub

    End Class
    ''' <summary>
    ''' Monthly mode computes only the month from the "dek.mies"/"miesiac" parameter; yearly mode
    ''' computes months 1 to 12 for each employee.
    ''' </summary>
    Public Enum enTyp
        rmuaMiesieczne
        rmuaRoczne
    End Enum
    ''' <summary>
    ''' Must be set before Init runs, since Init uses it to choose the date filter, the progress
    ''' step and the month loop.
    ''' </summary>
    Public Typ As enTyp = enTyp.rmuaMiesieczne
    ''' <summary>
    ''' Report year from Init; every amount lookup, the page title and the settlement period use it.
    ''' </summary>
    Private rok As Integer
    ''' <summary>
    ''' Employee rows from the Kadry filter; Init reads column 0 of each row as the employee ID.
    ''' </summary>
    Private data As DataTable
    ''' <summary>
    ''' A Microsoft.VisualBasic.Collection, indexed from 1; PrintDetail reads Item(CurrentPage) and
    ''' Init sets MaxPage to Count.
    ''' </summary>
    Private PracRmuaCol As Collection
    Private Structure sRMUAkwoty
        Public PodstEmerytRent As Decimal
        Public PodstChorWyp As Decimal
        Public SklEmerytUbezp As Decimal
        Public SklEmerytPl As Decimal
        Public SklRentUbezp As Decimal
        Public SklRentPl As Decimal
        Public PodstZdrowotna As Decimal
        Public SklZdrowotna As Decimal
        Public SklChorUbezp As Decimal
        Public SklWypPL As Decimal
        Public SklChorobPL As Decimal
        Public SklWypUB As Decimal
        Public ZasChorobowy As Decimal
        Public ZasMacierzynski As Decimal
        Public ZasOpiekunczy As Decimal
        Public ZasRehabilitacyjny As Decimal
        Public ZasWyrownawczy As Decimal
        Public WynChorobowe As Decimal
        ''' <summary>
        ''' Absence rows for the month from CzasPracy; DrukujRmuaPage reads Rows.Count, so a printed
        ''' page needs this set, which rmua_mies_oblicz does at its end.
        ''' </summary>
        Public NieobecDT As DataTable
        ''' <summary>
        ''' Called first in rmua_mies_oblicz so amounts and the absence table from any earlier fill
        ''' do not carry over.
        ''' </summary>
        Public Sub Clear()
            PodstEmerytRent = 0
            PodstChorWyp = 0
            PodstEmerytRent = 0
            SklEmerytUbezp = 0
            SklEmerytPl = 0
            SklRentUbezp = 0
            SklRentPl = 0
            PodstZdrowotna = 0
            SklZdrowotna = 0
            SklChorUbezp = 0
            SklChorobPL = 0
            SklWypUB = 0
            SklWypPL = 0
            ZasChorobowy = 0
            ZasMacierzynski = 0
            ZasOpiekunczy = 0
            ZasRehabilitacyjny = 0
            ZasWyrownawczy = 0
            WynChorobowe = 0
            NieobecDT = Nothing
        End Sub
        ''' <summary>
        ''' Returns False as soon as any amount is above zero, so zero or negative amounts alone
        ''' count as empty. A page whose amounts are all zero but whose absence table has rows is
        ''' not empty and is kept.
        ''' </summary>
        Public Function IsEmpty() As Boolean
            If PodstEmerytRent > 0 Then Return False
            If PodstChorWyp > 0 Then Return False
            If PodstEmerytRent > 0 Then Return False
            If SklEmerytUbezp > 0 Then Return False
            If SklEmerytPl > 0 Then Return False
            If SklRentUbezp > 0 Then Return False
            If SklRentPl > 0 Then Return False
            If PodstZdrowotna > 0 Then Return False
            If SklZdrowotna > 0 Then Return False
            If SklChorUbezp > 0 Then Return False
            If SklChorobPL > 0 Then Return False
            If SklWypUB > 0 Then Return False
            If SklWypPL > 0 Then Return False
            If ZasChorobowy > 0 Then Return False
            If ZasMacierzynski > 0 Then Return False
            If ZasOpiekunczy > 0 Then Return False
            If ZasRehabilitacyjny > 0 Then Return False
            If ZasWyrownawczy > 0 Then Return False
            If WynChorobowe > 0 Then Return False
            ' No absence table and no positive amount means nothing to report.
            If NieobecDT Is Nothing Then Return True
            If NieobecDT.Rows.Count > 0 Then Return False
            Return True
        End Function
        ''' <summary>
        ''' Sums the eight social contributions, insured and payer shares; health contribution and
        ''' benefits are left out. Example: SklEmerytUbezp 97.60 and SklEmerytPl 97.60 with the rest
        ''' zero give 195.20.
        ''' </summary>
        Public Function SumaSkladek() As Decimal
            Return SklEmerytUbezp + SklEmerytPl + SklRentUbezp + SklRentPl + SklChorUbezp + SklChorobPL + SklWypUB + SklWypPL
        End Function
    End Structure
    ''' <summary>
    ''' Set by PrintDetail on the final page and read by PrintEndPage to stop adding pages.
    ''' </summary>
    Private KoniecDruku As Boolean = False

#Region "Init Print"
    Public Sub New()
        MyBase.New()

        'Ustawienia interfejsu użytkownika
        Me(Print.enSections.Title) = 0

        'Ustawienia wydruku
        DocumentName = "RMUA"
        ' Paired with MaxPage, which Init sets to the number of collected pages.
        CalculatePagesMode = Print.enCalculatePagesMode.Fixed
    End Sub

    ''' <summary>
    ''' Runs the whole computation before printing: selects employees, builds every page into
    ''' PracRmuaCol with a progress window, then either stops printing with a message or sets
    ''' MaxPage.
    ''' </summary>
    Public Overrides Sub Init()
        MyBase.Init()

        Dim mies As Integer = 0
        Dim grID As Integer
        Dim pracTyp As Integer

        ' Each parameter is read under its first key, with the second key's value or a number
        ' passed as the second argument.
        rok = CInt(Parameters("dek.rok", Parameters("rok")))
        ' Selection mode: 0 and 1 pass -1 to the filter, 2 passes the group ID, and 3, also used
        ' when the parameter is absent, passes the single employee ID with -1 as second argument.
        pracTyp = CInt(Parameters("prac.typ", 3))
        grID = CInt(Parameters("group.id", Parameters("groupid")))
        Dim PracID As Long = CLng(Parameters("prac.id", Parameters("pracid")))
        Dim logicK As New Logic.Kadry
        ' Monthly mode lists those employed in the reported month. Yearly mode takes no date, so
        ' those hired or released during rok are listed too; months with nothing add no page.
        Dim okres As Date = Nothing
        ' In yearly mode okres keeps the default Date value, which is the case the comment above
        ' describes.
        If Me.Typ = enTyp.rmuaMiesieczne Then okres = DateSerial(rok, CInt(Parameters("dek.mies", Parameters("miesiac"))), 1)
        Select Case pracTyp
            Case 0, 1
                data = logicK.PracownicyIDFromGroupFIltr(-1, 0, okres, 0)
            Case 2
                data = logicK.PracownicyIDFromGroupFIltr(grID, 0, okres, 0)
            Case 3
                data = logicK.PracownicyIDFromGroupFIltr(PracID, -1, okres, 0)
        End Select
        ' Only flags the stop here; with no rows the loop below adds nothing and the
        ' empty-collection branch shows the message.
        If data.Rows.Count = 0 Then
            StopPrinting = True
        End If


        Dim row As DataRow

        'inicjalizacja wskaźnika postępu
        Dim frm As New frmMessage("Trwa obliczanie")
        ' Progress added per computed month. Example: 4 employees give 25 per step in monthly mode
        ' and 100 / 48, about 2.08, in yearly mode.
        Dim pr As Decimal
        Dim step1 As Decimal
        step1 = 0
        ' Guards the divisions against an empty row set.
        If data.Rows.Count > 0 Then
            Select Case Me.Typ
                Case enTyp.rmuaMiesieczne
                    pr = 100 / data.Rows.Count
                Case enTyp.rmuaRoczne
                    pr = 100 / (data.Rows.Count * 12)
            End Select
        End If

        PracRmuaCol = New Collection

        For Each row In data.Rows

            ' Reuses the PracID variable read from the parameters; from here on it holds each
            ' row's employee ID.
            PracID = CLng(row(0))

            Select Case Me.Typ
                Case enTyp.rmuaMiesieczne
                    GenerateRmuaForPrac(PracID, CInt(Parameters("dek.mies", Parameters("miesiac"))))

                    frm.ShowStatus(step1)
                    step1 += pr
                Case enTyp.rmuaRoczne
                    For mies = 1 To 12

                        GenerateRmuaForPrac(PracID, mies)

                        frm.ShowStatus(step1)
                        step1 += pr
                    Next
            End Select

            ' Marks the newest page as last for this employee. If this employee added no pages,
            ' the flag falls on the previous employee's final page, which already carries it.
            If PracRmuaCol.Count > 0 Then CType(PracRmuaCol.Item(PracRmuaCol.Count), PracRmuaPage).Last = True

        Next
        ' Shows completion and closes the progress window before any message box can appear.
        frm.ShowStatus(100)
        frm.Close()
        frm = Nothing

        ' Every employee-month produced only empty pages, so there is nothing to print.
        If PracRmuaCol.Count = 0 Then
            StopPrinting = True
            MsgBox("Nie znaleziono danych uzasadniających potrzebę wydruku deklaracji", MsgBoxStyle.Information)
        Else
            MaxPage = PracRmuaCol.Count
        End If

    End Sub

    ''' <summary>
    ''' Only delegates to the base class.
    ''' </summary>
    Protected Overrides Sub BeginPrint(ByRef e As System.Drawing.Printing.PrintEventArgs)
        MyBase.BeginPrint(e)

    End Sub

    ''' <summary>
    ''' Source of every payroll and ZUS amount here, including the lookups made through
    ''' GetObliczonaKwota.
    ''' </summary>
    Protected LogicPlace As New Place

    ''' <summary>
    ''' Adds pages in a fixed order, the 1240 variant, then 1211, then the employee's own code, and
    ''' that order becomes the print order within the employee and month.
    ''' </summary>
    Private Sub GenerateRmuaForPrac(ByVal PracID As Long, ByVal Mies As Integer)
        Dim Rmua As PracRmuaPage

        Dim pracK As New Logic.Kadry.cPracownik(PracID)

        ' Skipped when the employee's own first four code characters are already 1240, so the
        ' own-code page below is not repeated as a separate variant.
        If Not (pracK.KodUbezpieczenia4 = "1240") Then
            ' Or combines the five component amounts bitwise as Long values, so Ret is nonzero
            ' when any of them converts to a nonzero Long.
            Dim Ret As Long = _
            LogicPlace.GetObliczonaKwotaZUS(Me.rok, Mies, PracID, _
                                            Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.ZasilekMacierzynski, _
                                            Place.enOkresTyp.Biezacy, Place.enTObliczOkres.Biezacy, 0) _
            Or LogicPlace.GetObliczonaKwotaZUS(Me.rok, Mies, PracID, _
                                            Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.Wyr_Sp_Urlopu_UP, _
                                            Place.enOkresTyp.Biezacy, Place.enTObliczOkres.Biezacy, 0) _
            Or LogicPlace.GetObliczonaKwotaZUS(Me.rok, Mies, PracID, _
                                            Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.Diety_Wyn_niepodl, _
                                            Place.enOkresTyp.Biezacy, Place.enTObliczOkres.Biezacy, 0) _
            Or LogicPlace.GetObliczonaKwotaZUS(Me.rok, Mies, PracID, _
                                            Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.RekompPrNauczInne_O, _
                                            Place.enOkresTyp.Biezacy, Place.enTObliczOkres.Biezacy, 0) _
            Or LogicPlace.GetObliczonaKwotaZUS(Me.rok, Mies, PracID, _
                                            Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.RekompPrNauczInne_L, _
                                            Place.enOkresTyp.Biezacy, Place.enTObliczOkres.Biezacy, 0)

            ' The variant page is computed and kept only when its amounts are not empty.
            If Not Ret = 0 Then
                Rmua = New PracRmuaPage
                Rmua.PracID = PracID
                Rmua.Mies = Mies
                Rmua.Kod = "1240"
                rmua_mies_oblicz(PracID, Mies, Rmua.Kod, Rmua.RMUAkwoty)
                If Not Rmua.RMUAkwoty.IsEmpty Then
                    PracRmuaCol.Add(Rmua)
                End If
            End If
        End If
        ' The 1211 page is considered only when the stipend component for this month is above
        ' zero.
        If LogicPlace.GetObliczonaKwotaExt(PracID, Place.enSkladnikiTraktujJako.WynUmStypendium, Me.rok, Mies, Mies, _
                                                                        Place.enSkladnikiWedlugTypu.One, Place.enOkresTyp.Biezacy, _
                                                                        False, 0, "") > 0 Then
            Rmua = New PracRmuaPage
            Rmua.PracID = PracID
            Rmua.Mies = Mies
            Rmua.Kod = "1211"
            rmua_mies_oblicz(PracID, Mies, Rmua.Kod, Rmua.RMUAkwoty)
            If Not Rmua.RMUAkwoty.IsEmpty Then
                PracRmuaCol.Add(Rmua)
            End If
        End If
        ' The own-code page is computed for every employee and month and kept only if non-empty.
        Rmua = New PracRmuaPage
        Rmua.PracID = PracID
        Rmua.Mies = Mies
        Rmua.Kod = ""
        rmua_mies_oblicz(PracID, Mies, Rmua.Kod, Rmua.RMUAkwoty)
        If Not Rmua.RMUAkwoty.IsEmpty Then
            PracRmuaCol.Add(Rmua)
        End If

    End Sub

    ''' <summary>
    ''' Draws one page top to bottom; Y is the running vertical position passed to each drawing
    ''' helper, with gaps of 5 or more added between blocks.
    ''' </summary>
    Private Sub DrukujRmuaPage(ByVal g As System.Drawing.Graphics, ByVal page As PracRmuaPage)
        Dim Y As Integer = 0
        g.DrawLine(Pens.DarkBlue, 0, 0, Me.PageWidth, 0)
        Dim tyt As String() = Nothing
        Select Case Me.Typ
            Case enTyp.rmuaMiesieczne
                ' Title combines the page month, rok, and the "numer.raportu" and "data"
                ' parameters.
                tyt = New String() {"Raport RMUA za " & page.Mies & "/" & rok & ", nr raportu:" & Parameters("numer.raportu") & ", z dnia: " & Parameters("data")}
            Case enTyp.rmuaRoczne
                tyt = New String() {"Raport RMUA za " & page.Mies & "/" & rok & ", nr raportu:" & Parameters("numer.raportu") & ", z dnia: " & Parameters("data")}
        End Select
        Title(g, tyt, Y)
        g.DrawLine(Pens.DarkBlue, 0, Y, Me.PageWidth, Y)
        Y += 5


        ' Seven x positions 111 apart; cols(6) = 666 is the full width that the group frames use.
        cols = New Integer() {0, 111, 222, 333, 444, 555, 666}


        Dim platnik As New Firma(False)
        Dim logicK As New Logic.Kadry
        Dim nazwa As String
        Dim pracK As New Logic.Kadry.cPracownik(page.PracID)

        RamkiGrupujace(g, 1, "Dane płatnika", Y, enRamkiIloscWierszy.Wiersze3, cols(6))
        nazwa = platnik.NazwaSkrocona
        ' When the short name is empty and Rodzaj is 1, the owner's name from Kadry is printed
        ' instead.
        If nazwa = "" And platnik.Rodzaj = 1 Then nazwa = logicK.WlascicielImieNazwisko()
        RamkaPodwojna(g, "Nazwa skrócona", nazwa, cols(0), cols(1), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)
        RamkaPodwojna(g, "NIP", platnik.Nip, cols(0), cols(1), cols(2), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "REGON", platnik.Regon, cols(2), cols(3), cols(4), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "PESEL", platnik.Pesel, cols(4), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)
        Y += 5

        RamkiGrupujace(g, 2, "Dane ubezpieczonego", Y, enRamkiIloscWierszy.Wiersze6, cols(6))
        RamkaPodwojna(g, "Nazwisko i imię", pracK.Name, cols(0), cols(1), cols(4), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Wymiar etatu", pracK.WymiarEtatuString, cols(4), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)
        RamkaPodwojna(g, "Identyfikator ZUS", pracK.ZusIdentyfikatorWithName, cols(0), cols(1), cols(3), Y, HorizontalAlignment.Left)
        ' Field PODST_ROCZNA_PRZEKROCZ defaults to 0, which prints "Nie".
        RamkaPodwojna(g, "Przekroczenie rocznej podstawy ZUS", IIf(CBool(pracK.Field("PODST_ROCZNA_PRZEKROCZ", 0)), "Tak", "Nie"), cols(3), cols(5), cols(6), Y, HorizontalAlignment.Left)

        RamkaAddWysokosc(Y)

        Dim kod As String = ""
        Dim kod4 As String = ""

        ' For variant pages the first four code characters are replaced by the variant and
        ' followed by the employee's 5th and 6th characters; with those being "0" and "1", a 1211
        ' page shows "121101". kod4 selects the title description.
        Select Case page.Kod
            Case ""
                kod = pracK.KodUbezpieczenia
                kod4 = pracK.KodUbezpieczenia4
            Case "1211"
                kod = "1211" & pracK.KodUbezpieczenia5th & pracK.KodUbezpieczenia6th
                kod4 = "1211"
            Case "1240"
                kod = "1240" & pracK.KodUbezpieczenia5th & pracK.KodUbezpieczenia6th
                kod4 = "1240"
        End Select

        ' The dictionary is built from the XML file on every page; GetName looks up a name by
        ' section and code.
        Dim cpKontener As New Lanlerix.Common.Xml.Dictionary("Kadrydictionaryzus.xml")

        Dim s As String = "Kod ubezpieczenia: " & kod & ", "
        s &= cpKontener.GetName("tytulubezpieczenia", kod4) & ", "
        s &= cpKontener.GetName("kodtytulubezp1", pracK.KodUbezpieczenia5th) & ", "
        s &= cpKontener.GetName("kodtytulubezp2", pracK.KodUbezpieczenia6th)
        ' The code description wraps inside a fixed box 57 high, and Y advances by the same 57
        ' whatever the text length.
        Dim r As New Rectangle(23, Y, cols(6), 57)
        DrawStringWrap(g, s, Fonts(enStandardFont.Tekst8), Brushes.Black, r, 1)
        Y += 57

        Y += 5


        RamkiGrupujace(g, 3, "Składki społeczne", Y, enRamkiIloscWierszy.Wiersze7, cols(6))
        RamkaPodwojna(g, "Podstawa emerytalno rentowa", Formating.FormatToCurrency(page.RMUAkwoty.PodstEmerytRent), cols(0), cols(2), cols(3), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Podstawa chorobowo wypadkowa", Formating.FormatToCurrency(page.RMUAkwoty.PodstChorWyp), cols(3), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)
        RamkaPodwojna(g, "Składka emerytalna ubezpieczony", Formating.FormatToCurrency(page.RMUAkwoty.SklEmerytUbezp), cols(0), cols(2), cols(3), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Składka emerytalna płatnik", Formating.FormatToCurrency(page.RMUAkwoty.SklEmerytPl), cols(3), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)
        RamkaPodwojna(g, "Składka rentowa ubezpieczony", Formating.FormatToCurrency(page.RMUAkwoty.SklRentUbezp), cols(0), cols(2), cols(3), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Składka rentowa płatnik", Formating.FormatToCurrency(page.RMUAkwoty.SklRentPl), cols(3), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)
        RamkaPodwojna(g, "Składka chorobowa ubezpieczony", Formating.FormatToCurrency(page.RMUAkwoty.SklChorUbezp), cols(0), cols(2), cols(3), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Składka chorobowa płatnik", Formating.FormatToCurrency(page.RMUAkwoty.SklChorobPL), cols(3), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)
        RamkaPodwojna(g, "Składka wypadkowa ubezpieczony ", Formating.FormatToCurrency(page.RMUAkwoty.SklWypUB), cols(0), cols(2), cols(3), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Składka wypadkowa płatnik", Formating.FormatToCurrency(page.RMUAkwoty.SklWypPL), cols(3), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)
        ' The total comes from SumaSkladek, not from the printed cells.
        RamkaPodwojna(g, "Razem składki", Formating.FormatToCurrency(page.RMUAkwoty.SumaSkladek), cols(0), cols(1), cols(2), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)

        Y += 5
        ' Only the "" and "1211" pages draw the health block and its gap; 1240 pages go straight
        ' to the benefits block.
        Select Case page.Kod
            Case "", "1211"
                RamkiGrupujace(g, 4, "Składki zdrowotne", Y, enRamkiIloscWierszy.Wiersze2, cols(6))
                RamkaPodwojna(g, "Podstawa zdrowotna", Formating.FormatToCurrency(page.RMUAkwoty.PodstZdrowotna), cols(0), cols(2), cols(3), Y, HorizontalAlignment.Left)
                RamkaPodwojna(g, "Składka zdrowotna", Formating.FormatToCurrency(page.RMUAkwoty.SklZdrowotna), cols(3), cols(5), cols(6), Y, HorizontalAlignment.Left)
                RamkaAddWysokosc(Y)
                Y += 5
            Case "1240"

        End Select

        RamkiGrupujace(g, 5, "Zasiłki/wynagrodzenia chorobowe", Y, enRamkiIloscWierszy.Wiersze3, cols(6))
        RamkaPodwojna(g, "Chorobowy", Formating.FormatToCurrency(page.RMUAkwoty.ZasChorobowy), cols(0), cols(1), cols(2), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Macierzyński", Formating.FormatToCurrency(page.RMUAkwoty.ZasMacierzynski), cols(2), cols(3), cols(4), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Opiekuńczy", Formating.FormatToCurrency(page.RMUAkwoty.ZasOpiekunczy), cols(4), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)
        RamkaPodwojna(g, "Rehabilitacyjny", Formating.FormatToCurrency(page.RMUAkwoty.ZasRehabilitacyjny), cols(0), cols(1), cols(2), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Wyrównawczy", Formating.FormatToCurrency(page.RMUAkwoty.ZasWyrownawczy), cols(2), cols(3), cols(4), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Wyn.chorobowe", Formating.FormatToCurrency(page.RMUAkwoty.WynChorobowe), cols(4), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)
        Y += 5

        ' Remembers the top of the absence block so the left group frame can span from there.
        Dim Y_nieobec As Integer = Y

        Dim cols_nieobec() As Integer = {0, 70, 140, 210, 666}
        Dim cap_nieobec() As String = {"Data od", "Data do", "Kod", "Nazwa"}

        RamkaGrupujacaGorna(g, "Przerwy w opłacaniu składek", Y, cols(6), HorizontalAlignment.Left)
        RamkaTabela(g, cap_nieobec, cols_nieobec, Nothing, page.RMUAkwoty.NieobecDT, 23, Y, Fonts(enStandardFont.Tekst8))
        ' Frame height is (rows + 1) × 19, a header row plus one per absence; 3 absences give 76.
        RamkaGrupujacaLewa(g, 6, Y_nieobec, (page.RMUAkwoty.NieobecDT.Rows.Count + 1) * 19)
        Y += 5

        ' The payer statement and signature are drawn only on the employee's final page.
        If page.Last Then
            RamkiGrupujace(g, 7, "Oświadczenie płatnika (data wypełnienia: " & Parameters("data") & ")", Y, Print.enRamkiIloscWierszy.Wiersze3, cols(6))
            DrawString(g, "Dane zawarte w raporcie są zgodne ze stanem faktycznym, potwierdzone podpisem płatnika składek ", Fonts(enStandardFont.Tekst8), 23, Y, HorizontalAlignment.Left)
            DrawString(g, "lub osoby przez niego upoważnionej", Fonts(enStandardFont.Tekst8), 23, Y, HorizontalAlignment.Left)
            Y += 35
            Podpisy(g, "miejsce na podpis i pieczątkę adresową płatnika", Y, 0, 50)
            Y += 5
        End If
        g.DrawLine(Pens.Black, 0, Y, Me.PageWidth, Y)
        Y += 10
        ' Health fund code from KasaCH_KOD, default "", with its dictionary name appended.
        nazwa = pracK.Field("KasaCH_KOD", "")
        nazwa = nazwa & " " & cpKontener.GetName("kodkasychorych", nazwa)
        RamkiGrupujace(g, 8, "Informacja o objęciu ubezpieczeniem zdrowotnym", Y, Print.enRamkiIloscWierszy.Wiersze7, cols(6))
        RamkaPodwojna(g, "Nazwisko i imię", pracK.Name, cols(0), cols(1), cols(4), Y, HorizontalAlignment.Left)
        RamkaPodwojna(g, "Okres rozlicz.", page.Mies & "/" & rok, cols(4), cols(5), cols(6), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)
        RamkaPodwojna(g, "Identyfikator ZUS", pracK.ZusIdentyfikatorWithName, cols(0), cols(1), cols(4), Y, HorizontalAlignment.Left)
        RamkaAddWysokosc(Y)
        DrawString(g, "Składka na ubezpieczenie zdrowotne przekazywana jest do (" & nazwa & ") oddziału narodowego", Fonts(enStandardFont.Tekst8), 23, Y, HorizontalAlignment.Left)
        DrawString(g, "funduszu zdrowia", Fonts(enStandardFont.Tekst8), 23, Y, HorizontalAlignment.Left)
        ' The same statement and signature are repeated in the health insurance section on the
        ' final page.
        If page.Last Then
            DrawString(g, "Dane zawarte w raporcie są zgodne ze stanem faktycznym, potwierdzone podpisem płatnika składek ", Fonts(enStandardFont.Tekst8), 23, Y, HorizontalAlignment.Left)
            DrawString(g, "lub osoby przez niego upoważnionej", Fonts(enStandardFont.Tekst8), 23, Y, HorizontalAlignment.Left)
            Y += 35
            Podpisy(g, "miejsce na podpis i pieczątkę adresową płatnika", Y, 0, 50)
        End If

    End Sub

    ''' <summary>
    ''' Computes every amount for one employee, month and variant into Kwoty. Variants 1211 and 1240
    ''' fill only payer pension and disability contributions from a special base; other codes sum
    ''' payroll components and contract parts for each contribution.
    ''' </summary>
    Private Sub rmua_mies_oblicz(ByVal PracID As Long, ByVal Mies As Integer, ByVal KodUbezp As String, ByRef Kwoty As sRMUAkwoty)
        Dim logicCzasPracy As CzasPracy
        Dim Okres As DateTime = DateSerial(Me.rok, Mies, 1)
        ' Contract figures for the month, fetched once and reused by every UzObliczoneGetWartosc
        ' call below.
        Dim UZO As Place.structUmowaZlecenieWynagrodzenie = LogicPlace.UZObliczoneGet(PracID, rok, Mies, 0, Place.enUmowaZleceiaTyp.All, Place.enSkladnikiWedlugTypu.All, "")

        Kwoty.Clear()

        ' Must come before every GetObliczonaKwota call below, which reads these fields. CInt
        ' throws OverflowException for an ID beyond the Integer range.
        _pl_mies = Mies
        _PL_pracID = CInt(PracID)

        Select Case KodUbezp
            ' Base is the stipend amount; each payer contribution is base × the dated rate,
            ' rounded by Formating.Zaokr to step 0.01. Example: 1234.56 × 0.1 = 123.456, then
            ' rounded. The health base is a financial constant, not an earnings amount.
            Case "1211"
                Kwoty.PodstEmerytRent = LogicPlace.GetObliczonaKwotaExt(PracID, Place.enSkladnikiTraktujJako.WynUmStypendium, Me.rok, Mies, Mies, _
                                                                        Place.enSkladnikiWedlugTypu.One, Place.enOkresTyp.Biezacy, _
                                                                        True, 0, "")
                Kwoty.SklEmerytPl = Formating.Zaokr(Kwoty.PodstEmerytRent * LogicPlace.StalaFinansowaGet(Place.enStaleFinansowe.ProcentSkladkaEmerytalna, Okres, True), 0.01D)
                Kwoty.SklRentPl = Formating.Zaokr(Kwoty.PodstEmerytRent * LogicPlace.StalaFinansowaGet(Place.enStaleFinansowe.ProcentSkladkaRentowa, Okres, True), 0.01D)
                Kwoty.PodstZdrowotna = LogicPlace.StalaFinansowaGet(Place.enStaleFinansowe.PodstDochodu_SkladkaZdr, Okres, True)
                Dim sklZdrProc As Decimal = LogicPlace.StalaFinansowaGet(Place.enStaleFinansowe.SkladkaZdrowotnaProc, Okres, True)
                Kwoty.SklZdrowotna = Formating.Zaokr(Kwoty.PodstZdrowotna * sklZdrProc, 0.01D)
            ' Base is the sum of the same five components whose presence made GenerateRmuaForPrac
            ' create this page.
            Case "1240"
                Kwoty.PodstEmerytRent = GetObliczonaKwota(Place.enSkladnikiTraktujJako.ZasilekMacierzynski) + _
                GetObliczonaKwota(Place.enSkladnikiTraktujJako.Wyr_Sp_Urlopu_UP) + _
                GetObliczonaKwota(Place.enSkladnikiTraktujJako.Diety_Wyn_niepodl) + _
                GetObliczonaKwota(Place.enSkladnikiTraktujJako.RekompPrNauczInne_O) + _
                GetObliczonaKwota(Place.enSkladnikiTraktujJako.RekompPrNauczInne_L)
                Kwoty.SklEmerytPl = Formating.Zaokr(Kwoty.PodstEmerytRent * LogicPlace.StalaFinansowaGet(Place.enStaleFinansowe.ProcentSkladkaEmerytalna, Okres, True), 0.01D)
                Kwoty.SklRentPl = Formating.Zaokr(Kwoty.PodstEmerytRent * LogicPlace.StalaFinansowaGet(Place.enStaleFinansowe.ProcentSkladkaRentowa, Okres, True), 0.01D)
                Kwoty.PodstZdrowotna = GetObliczonaKwota(Place.enSkladnikiTraktujJako.PodstSklZdrowotnej)
                Kwoty.PodstZdrowotna += LogicPlace.UzObliczoneGetWartoscPodstawy(PracID, rok, Mies, Place.enSkladnikiTraktujJako.PodstSklZdrowotnej)
                Kwoty.SklZdrowotna = GetObliczonaKwota(Place.enSkladnikiTraktujJako.SkladkaZdrow_P) + LogicPlace.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.SkladkaZdrow_P, UZO)
            ' Each amount is the payroll component or components plus the matching contract part
            ' from UZO or UzObliczoneGetWartoscPodstawy.
            Case Else
                Kwoty.PodstEmerytRent = GetObliczonaKwota(Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.PodstEmerytRent)
                Kwoty.PodstEmerytRent += LogicPlace.UzObliczoneGetWartoscPodstawy(PracID, rok, Mies, Place.enSkladnikiTraktujJako.PodstEmerytRent)
                Kwoty.SklEmerytUbezp = GetObliczonaKwota(Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.SklEmerytUbezp) + _
                GetObliczonaKwota(Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.SklEmerytSzk_UB)
                Kwoty.SklEmerytUbezp += LogicPlace.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.SklEmerytUbezp, UZO)

                Kwoty.SklEmerytPl = GetObliczonaKwota(Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.SklEmerytPl) + _
                 GetObliczonaKwota(Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.SklEmerytSzk_Pl)
                Kwoty.SklEmerytPl += LogicPlace.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.SklEmerytPl, UZO)

                Kwoty.SklRentUbezp = GetObliczonaKwota(Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.SklRentyUbezp)
                Kwoty.SklRentUbezp += LogicPlace.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.SklRentyUbezp, UZO)

                Kwoty.SklRentPl = GetObliczonaKwota(Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.SklRentyPl) + _
                    LogicPlace.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.SklRentyPl, UZO) + _
                    GetObliczonaKwota(Lanlerix.Kadry.Logic.Place.enSkladnikiTraktujJako.SklRentyPl_Z) + _
                    LogicPlace.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.SklRentyPl_Z, UZO)

                Kwoty.PodstZdrowotna = GetObliczonaKwota(Place.enSkladnikiTraktujJako.PodstSklZdrowotnej)
                Kwoty.PodstZdrowotna += LogicPlace.UzObliczoneGetWartoscPodstawy(PracID, rok, Mies, Place.enSkladnikiTraktujJako.PodstSklZdrowotnej)
                Kwoty.SklZdrowotna = GetObliczonaKwota(Place.enSkladnikiTraktujJako.SkladkaZdrow_P) + LogicPlace.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.SkladkaZdrow_P, UZO)
        End Select
        ' For the two variants these are set to zero explicitly, matching Clear; the other codes
        ' sum payroll and contract parts, including the _Z components.
        Select Case KodUbezp
            Case "1211", "1240"
                Kwoty.PodstChorWyp = 0
                Kwoty.SklChorUbezp = 0
                Kwoty.SklWypPL = 0
            Case Else
                Kwoty.PodstChorWyp = GetObliczonaKwota(Place.enSkladnikiTraktujJako.PodstChorUb_WypPrac)
                Kwoty.PodstChorWyp += LogicPlace.UzObliczoneGetWartoscPodstawy(PracID, rok, Mies, Place.enSkladnikiTraktujJako.PodstChorUb_WypPrac)

                Kwoty.SklChorUbezp = GetObliczonaKwota(Place.enSkladnikiTraktujJako.SklChorobUB) + _
                LogicPlace.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.SklChorobUB, UZO)
                Kwoty.SklChorUbezp += GetObliczonaKwota(Place.enSkladnikiTraktujJako.SklChorob_UB_Z) + _
                    LogicPlace.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.SklChorob_UB_Z, UZO)

                Kwoty.SklWypPL = GetObliczonaKwota(Place.enSkladnikiTraktujJako.SklWypadkowa_P) + _
                    GetObliczonaKwota(Place.enSkladnikiTraktujJako.SklWypadkowa_P_Z) + _
                    LogicPlace.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.SklWypadkowa_P, UZO)
        End Select
        ' These two payer-sickness and insured-accident amounts are read for every variant.
        Kwoty.SklChorobPL = GetObliczonaKwota(Place.enSkladnikiTraktujJako.SklChorobPl)
        Kwoty.SklWypUB = GetObliczonaKwota(Place.enSkladnikiTraktujJako.SklWypadkowa_UB)


        ' ZasChorobowy adds the three sickness rates and ZasilekWyrownawczy, while ZasWyrownawczy
        ' below uses the Podst and Rodzinny components.
        Kwoty.ZasChorobowy = GetObliczonaKwota(Place.enSkladnikiTraktujJako.Choroby_100)
        Kwoty.ZasChorobowy += GetObliczonaKwota(Place.enSkladnikiTraktujJako.Choroby_80_100) + _
            GetObliczonaKwota(Place.enSkladnikiTraktujJako.Choroby_80)
        Kwoty.ZasChorobowy += GetObliczonaKwota(Place.enSkladnikiTraktujJako.ZasilekWyrownawczy)

        ' Uses the same five components as the 1240 base.
        Kwoty.ZasMacierzynski = GetObliczonaKwota(Place.enSkladnikiTraktujJako.ZasilekMacierzynski) + _
        GetObliczonaKwota(Place.enSkladnikiTraktujJako.Wyr_Sp_Urlopu_UP) + _
        GetObliczonaKwota(Place.enSkladnikiTraktujJako.Diety_Wyn_niepodl) + _
        GetObliczonaKwota(Place.enSkladnikiTraktujJako.RekompPrNauczInne_O) + _
        GetObliczonaKwota(Place.enSkladnikiTraktujJako.RekompPrNauczInne_L)

        Kwoty.ZasOpiekunczy = GetObliczonaKwota(Place.enSkladnikiTraktujJako.ZasilekOpiekunczy)

        Kwoty.ZasRehabilitacyjny = GetObliczonaKwota(Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny)
        Kwoty.ZasRehabilitacyjny += GetObliczonaKwota(Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny_75)
        Kwoty.ZasRehabilitacyjny += GetObliczonaKwota(Place.enSkladnikiTraktujJako.ZasilekRehabilitacyjny_100)

        Kwoty.ZasWyrownawczy = GetObliczonaKwota(Place.enSkladnikiTraktujJako.ZasilekWyrownPodst)
        Kwoty.ZasWyrownawczy += GetObliczonaKwota(Place.enSkladnikiTraktujJako.ZasilekWyrownRodzinny)

        Kwoty.WynChorobowe = GetObliczonaKwota(Place.enSkladnikiTraktujJako.WynagrodzenieChorobowe_Absencja_Macierz)
        Kwoty.WynChorobowe += GetObliczonaKwota(Place.enSkladnikiTraktujJako.WynagrodzenieChorobowe_Absencja_80)
        Kwoty.WynChorobowe += GetObliczonaKwota(Place.enSkladnikiTraktujJako.WynagrodzenieChorobowe_Absencja_Opiek)
        Kwoty.WynChorobowe += GetObliczonaKwota(Place.enSkladnikiTraktujJako.WynagrodzenieChorobowe)
        Kwoty.WynChorobowe += GetObliczonaKwota(Place.enSkladnikiTraktujJako.WynagrodzenieChorobowe_Rehabilitacja)

        ' Replaces the Nothing left by Clear with a table, which DrukujRmuaPage needs for its row
        ' count.
        logicCzasPracy = New CzasPracy
        Kwoty.NieobecDT = logicCzasPracy.NieobecnosciwMiesiacuzKodemNieobecnosci(PracID, rok, Mies)
    End Sub

    ''' <summary>
    ''' Shared state for GetObliczonaKwota, set by rmua_mies_oblicz before each round of lookups.
    ''' </summary>
    Private _pl_mies As Integer
    Private _PL_pracID As Integer


#End Region

#Region "PrintDetail"
    ''' <summary>
    ''' Set by DrukujRmuaPage on each page before its frames use it.
    ''' </summary>
    Private cols() As Integer

    ''' <summary>
    ''' ZUS amount for rok and the month and employee last stored by rmua_mies_oblicz; every call
    ''' here uses the default Biezacy period type.
    ''' </summary>
    Private Function GetObliczonaKwota(ByVal Typ As Place.enSkladnikiTraktujJako, Optional ByVal TypOkresu As Place.enTObliczOkres = Place.enTObliczOkres.Biezacy) As Decimal
        Return LogicPlace.GetObliczonaKwotaZUS(Me.rok, _pl_mies, _PL_pracID, Typ, Place.enOkresTyp.Biezacy, TypOkresu, 0)
    End Function


    ''' <summary>
    ''' Draws collection entry CurrentPage; on page MaxPage it sets KoniecDruku so PrintEndPage
    ''' stops adding pages.
    ''' </summary>
    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        MyBase.PrintDetail(g)

        DrukujRmuaPage(g, CType(PracRmuaCol.Item(CurrentPage), PracRmuaPage))

        If CurrentPage = MaxPage Then
            KoniecDruku = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Returns False once the final page is drawn, and True before that.
    ''' </summary>
    Protected Overrides Function PrintEndPage(ByVal g As System.Drawing.Graphics) As Boolean

        If KoniecDruku Then
            Return False
        Else
            Return True 'True jeśli można dodać wskazaną stronę
        End If

    End Function
#End Region


End Class
