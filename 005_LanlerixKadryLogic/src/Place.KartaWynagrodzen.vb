' Builds payroll statistics and reports: it fills a statistics row from user-defined column
' definitions, produces one employee's yearly earnings card and a yearly summary list for a group
' of employees, and builds bank-transfer queries. Payroll amounts come from GetObliczonaKwotaExt
' or ObliczonyGetSuma. Civil-contract amounts come from a structure loaded once by UZObliczoneGet
' or UZObliczoneOkresGet and then read per category with UzObliczoneGetWartosc. For each category
' the two parts are added together. The card and list tables are filled by column index, not by
' column name.
Imports Lanlerix.Common
Partial Public Class Place
    Inherits BaseLogic
    ''' <summary>
    ''' Funkcja wypełniająca wiersz tabeli statystyki dla pracownika lub okresu
    ''' </summary>
    ''' <param name="newrow">Wiersz do wypełnienia</param>
    ''' <param name="PracID">ID Pracownika</param>
    ''' <param name="TypListy">0 wszystkie, 1 dla pasków pracy</param>
    ''' <param name="Rok">Rok</param>
    ''' <param name="Miesiac">Miesiąc</param>
    ''' <param name="OkresID">Okres ID</param>
    ''' <param name="listatypdanych">Typ dancyh do obliczenia</param>
    ''' <param name="SystemGodzinowy">False system dniowy, True godzinowy</param>
    Private Function KartaWynagrodzenDefiniowanaFillRowOkres(ByRef newrow As DataRow, ByVal PracID As Long, ByVal TypListy As Integer, ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal OkresID As Long, ByVal listatypdanych As Integer, ByVal kolumny() As Collection, ByVal SystemGodzinowy As Boolean, Optional ByVal OkresCount As Integer = 0) As Boolean
        ' Used only by "O" entries, to read the employee's current component values.
        Dim ss As New CzasPracy
        Dim c As Integer
        Dim head As String
        Dim UZdata As structUmowaZlecenieWynagrodzenie
        ' Contract data for the period is loaded once, before the column loop, and every "Z" entry
        ' in every column reads from this same structure.
        UZdata = UZObliczoneOkresGet(PracID, OkresID, enUmowaZleceiaTyp.Wszystkie)

        Dim UZid, UZNazwa As String
        UZid = ""
        UZNazwa = ""
        ' Both strings are filled by reference. They are written into the row as text when a "Z"
        ' entry asks for -1 or -2.
        UZObliczoneNumeryGet(UZid, UZNazwa, PracID, OkresID, enUmowaZleceiaTyp.Wszystkie)

        ' Row column c is filled from kolumny(c + 1). With five collections (indexes 0 to 4), c
        ' runs from 1 to 3 and reads kolumny(2), kolumny(3) and kolumny(4) into newrow(1) to
        ' newrow(3). kolumny(0) and kolumny(1) are never read, and row column 0 is left as it is.
        For c = 1 To kolumny.Length - 2
            Dim v As Decimal
            ' Reset for each column. A text-producing "Z" entry sets it so that the numeric write
            ' after the loop does not overwrite the text; any amounts gathered in that column are
            ' then dropped.
            Dim tekst As Boolean = False
            Dim col As Collection = kolumny(c + 1)
            v = 0
            If Not col Is Nothing Then
                ' Each entry has the form "head|parameter". The head letter picks the data source
                ' and the part after the pipe is its argument. Blank entries are skipped.
                For Each s As String In col
                    If s.Trim.Length > 0 Then
                        Dim ss2() As String
                        ' Every head except "S" and unknown heads reads ss2(1), so those entries
                        ' need a value after the pipe.
                        ss2 = s.Split("|")
                        head = ss2(0)

                        Select Case head
                            Case "S"
                                ' Type "S" is not handled in this routine. It only shows a message
                                ' and adds nothing to v.
                                MsgBox("Error type S in def")

                            Case "I"
                                'Kwota ze skladnika
                                Dim czyPierwszeWystapienieJakbysdniPracujace_f_y As Boolean
                                czyPierwszeWystapienieJakbysdniPracujace_f_y = False
                                ' Only when several periods are accumulated into one row
                                ' (OkresCount > 1) are component IDs in the listed set skipped, so
                                ' they add nothing at all. For example, with OkresCount = 3, ID 5
                                ' jumps to the label, sets the flag and adds nothing, while ID 20
                                ' falls through and is summed. With one period, every ID is
                                ' summed.
                                If OkresCount > 1 Then
                                    Select Case CLng(ss2(1))
                                        Case 1 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 2 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 3 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 4 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 5 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 6 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 7 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 8 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 9 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 10 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 11 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 12 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 13 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 14 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 15 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 16 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 17 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 111 : GoTo kontynuacjaJakbysDniPracujace
                                        Case 157 : GoTo kontynuacjaJakbysDniPracujace
                                    End Select
                                    GoTo danaPrzetwarzana2
kontynuacjaJakbysDniPracujace:
                                    czyPierwszeWystapienieJakbysdniPracujace_f_y = True
                                End If
danaPrzetwarzana2:

                                If Not czyPierwszeWystapienieJakbysdniPracujace_f_y Then
                                    ' Sums the computed values of one component, selected by its
                                    ' ID, for this employee and period, with an empty account
                                    ' filter.
                                    v = v + ObliczonyGetSuma(PracID, OkresID, CLng(ss2(1)), enSkladnikWg.ID, "")
                                End If
                            Case "T" 'Trakktuj jako
                                Dim czyPierwszeWystapienieJakbysdniPracujace As Boolean
                                czyPierwszeWystapienieJakbysdniPracujace = False
                                Dim t As Place.enSkladnikiTraktujJako
                                ' The parameter is converted to the treat-as category enum so it
                                ' can be matched against the named categories below.
                                t = CLng(ss2(1))
                                ' Same skip rule as for "I", but keyed by category. The day, hour,
                                ' overtime, leave, sickness and seniority categories add nothing
                                ' when more than one period is accumulated. Every other category
                                ' is always summed.
                                If OkresCount > 1 Then
                                    Select Case t
                                        Case enSkladnikiTraktujJako.DniKalendarzowe : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.DniRobocze : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.DniSwiateczne : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.DniPRZEPRACOWANE : GoTo kontynuacjaJakbysDniPracujaceT

                                        Case enSkladnikiTraktujJako.GodzKalendarzowe : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.GodzPrzepracowane : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.GodzRobocze : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.GodzSwiateczne : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.Godz1 : GoTo kontynuacjaJakbysDniPracujaceT

                                        Case enSkladnikiTraktujJako.Nadgodz1 : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.Nadgodz2 : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.Nadgodz3 : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.Nadgodz4 : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.Nadgodz5 : GoTo kontynuacjaJakbysDniPracujaceT

                                        Case enSkladnikiTraktujJako.DniUrlopu : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.DniChoroby : GoTo kontynuacjaJakbysDniPracujaceT

                                        Case enSkladnikiTraktujJako.StazLatEfekt : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.StazLatF : GoTo kontynuacjaJakbysDniPracujaceT
                                        Case enSkladnikiTraktujJako.StazLatO : GoTo kontynuacjaJakbysDniPracujaceT
                                    End Select
                                    GoTo danaPrzetwarzanaT
kontynuacjaJakbysDniPracujaceT:
                                    czyPierwszeWystapienieJakbysdniPracujace = True

danaPrzetwarzanaT:
                                End If
                                If Not czyPierwszeWystapienieJakbysdniPracujace Then
                                    ' Sums every computed component that belongs to the given
                                    ' treat-as category.
                                    v = v + ObliczonyGetSuma(PracID, OkresID, CLng(ss2(1)), enSkladnikWg.TraktujJako, "")
                                End If

                            ' Sums by cost account. The text after the pipe is passed as the
                            ' account and the ID argument is 0.
                            Case "K"
                                'Konto kosztow
                                v = v + ObliczonyGetSuma(PracID, OkresID, 0, Place.enSkladnikWg.KontoKosztow, ss2(1))

                            ' The contract parameter is a string compared with the numbers -1 and
                            ' -2, so Visual Basic converts it to a number for the comparison. Any
                            ' other value is used as a category code to read from UZdata.
                            Case "Z"
                                'Dane z umowy zlecenia
                                Select Case ss2(1)
                                    Case -1
                                        ' Writes the contract identifiers as text into the column
                                        ' and marks the column as text.
                                        newrow(c) = UZid
                                        tekst = True
                                    Case -2
                                        newrow(c) = UZNazwa
                                        tekst = True
                                    Case Else
                                        v = v + UzObliczoneGetWartosc(CInt(ss2(1)), UZdata)
                                End Select

                            ' Reads the employee's current component value for Rok and Miesiac
                            ' through CzasPracy, in hourly or daily mode depending on
                            ' SystemGodzinowy.
                            Case "O"
                                'Kwota z pracownika
                                v = v + ss.ObecSkladnikiGetValue(PracID, CInt(ss2(1)), Rok, Miesiac, SystemGodzinowy)
                            Case Else
                                ' An unknown head shows a message and contributes nothing.
                                MsgBox("Error type")
                        End Select
                    End If
                Next
                ' An amount column adds to whatever it already holds instead of overwriting it, so calling
                ' this again with the same row for another period accumulates the amounts. A
                ' column whose definition collection is Nothing keeps its previous value.
                If Not tekst Then newrow(c) = v + Common.ADONET.CorrectNull(newrow(c), 0)
            End If
        Next

    End Function
    ''' <summary>
    ''' Returns True when every column from 1 onward is null, empty or the text "0". Column 0 is
    ''' ignored. Values are compared as strings, so a zero stored as "0.00" counts as not empty.
    ''' </summary>
    Private Function newrowIsPusty(ByVal row As DataRow) As Boolean
        Dim a As String
        ' Starts at 1 because column 0 holds the row label or key.
        For c As Integer = 1 To row.Table.Columns.Count - 1
            a = Common.ADONET.CorrectNull(row(c), "")
            If a <> "" And a <> "0" Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Yearly earnings card for one employee: twelve monthly rows and a "SUMY" totals row. Column 0
    ''' holds the month, columns 1 to 11 hold amounts and column 12 holds the advance-transfer date.
    ''' Each amount is the payroll part when UwzglednijPlace is set plus the contract part when
    ''' UwzglednijUmowy is set; with both flags off, every amount is 0.
    ''' </summary>
    Public Function KartaWynagrodzen(ByVal PracID As Long, _
                                    ByVal ROk As Integer, _
                                    ByVal UwzglednijPlace As Boolean, _
                                    ByVal UwzglednijUmowy As Boolean, _
                                    ByVal UwzglednijUmowyPodatekZryczaltowany As Integer) As DataTable

        'UwzglednijUmowyPodatekZryczaltowany >> 0 - Pominąć
        '1 - wszystkie po kosztach
        '2 - z podatkiem zryczałtowanym

        Dim tab As New DataTable("karta")
        ' Columns added by name only get the String data type, so the decimal amounts are stored
        ' as text in the current culture's format.
        For i As Integer = 1 To 13
            tab.Columns.Add("K" & i)
        Next
        Dim row As DataRow
        ' The numeric option becomes a SQL condition on podatek_zryczaltowany_typ, which is passed
        ' as the filter to every monthly contract lookup.
        Dim filtr_umowy_zlecenia_ As String = " and podatek_zryczaltowany_typ=" & UwzglednijUmowyPodatekZryczaltowany

        ' Slot k accumulates row column k + 1. Slot 4 stays unused because column 5 is a running
        ' total rather than a monthly value.
        Dim valsuma As Decimal() = New Decimal(13) {}
        For mies As Integer = 1 To 12

            row = tab.NewRow
            row(0) = mies
            Dim UZdata As structUmowaZlecenieWynagrodzenie
            ' Contract data is loaded for a single month (mies to mies) and reused by every column
            ' of this row.
            UZdata = UZObliczoneGet(PracID, ROk, mies, mies, enUmowaZleceiaTyp.Wszystkie, enSkladnikiWedlugTypu.Standard, filtr_umowy_zlecenia_)
            Dim rowval As Decimal

            rowval = 0
            If UwzglednijPlace Then
                ' The payroll part for one month, using the PlaceIUmowy period type and the
                ' Standard component grouping.
                rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.Podstopodatk, ROk, mies, mies, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            End If
            If UwzglednijUmowy Then rowval = rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.Podstopodatk, UZdata)
            valsuma(0) += rowval
            row(1) = rowval


            rowval = 0
            If UwzglednijPlace Then
                ' The payroll side adds two cost categories (standard and author costs), while the
                ' contract side contributes only KosztyUzyskania.
                rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.KosztyUzyskania, ROk, mies, mies, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
                rowval = rowval + GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.KosztyAutorskie, ROk, mies, mies, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            End If
            If UwzglednijUmowy Then rowval = rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.KosztyUzyskania, UZdata)
            valsuma(1) += rowval
            row(2) = rowval

            rowval = 0
            If UwzglednijPlace Then
                rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZusSklSumaUB, ROk, mies, mies, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            End If
            If UwzglednijUmowy Then rowval = rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklSumaUB, UZdata)
            valsuma(2) += rowval
            row(3) = rowval

            rowval = 0
            If UwzglednijPlace Then
                rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.Dochod, ROk, mies, mies, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            End If
            If UwzglednijUmowy Then rowval = rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.Dochod, UZdata)
            valsuma(3) += rowval
            row(4) = rowval
            ' Cumulative income up to this month. Monthly incomes of 1000, 1200 and 900 show 1000,
            ' 2200 and 3100. The totals row leaves this column blank because the December value
            ' already equals the year total.
            row(5) = valsuma(3)

            rowval = 0
            If UwzglednijPlace Then
                rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.PodstawaNaliczeniaPodatku, ROk, mies, mies, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            End If
            If UwzglednijUmowy Then rowval = rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.PodstawaNaliczeniaPodatku, UZdata)
            valsuma(5) += rowval
            row(6) = rowval

            rowval = 0
            If UwzglednijPlace Then
                rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.NaliczonyPodatek, ROk, mies, mies, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            End If
            If UwzglednijUmowy Then rowval = rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.NaliczonyPodatek, UZdata)
            valsuma(6) += rowval
            row(7) = rowval


            rowval = 0
            If UwzglednijPlace Then
                rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.UlgaPodatkowa, ROk, mies, mies, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            End If
            If UwzglednijUmowy Then rowval = rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.UlgaPodatkowa, UZdata)

            valsuma(7) += rowval
            row(8) = rowval


            rowval = 0
            If UwzglednijPlace Then
                rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZusSklZdrow, ROk, mies, mies, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            End If
            If UwzglednijUmowy Then rowval = rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklZdrow, UZdata)

            valsuma(8) += rowval
            row(9) = rowval


            rowval = 0
            If UwzglednijPlace Then
                rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZusSklZdrowOdliczana, ROk, mies, mies, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            End If
            If UwzglednijUmowy Then rowval = rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklZdrowOdliczana, UZdata)

            valsuma(9) += rowval
            row(10) = rowval

            rowval = 0
            If UwzglednijPlace Then
                rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZaliczkaNaPodatek, ROk, mies, mies, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            End If
            If UwzglednijUmowy Then rowval = rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZaliczkaNaPodatek, UZdata)

            valsuma(10) += rowval
            row(11) = rowval

            ' The date comes from the month's PIT declaration, or is empty when none is available.
            row(12) = DeklaracjaDataPrzekazaniaZaliczki(ROk, mies)

            tab.Rows.Add(row)
        Next
        ' The totals row is written after the twelve months, so each valsuma slot holds the
        ' full-year sum.
        row = tab.NewRow
        row(0) = "SUMY"
        row(1) = valsuma(0)
        row(2) = valsuma(1)
        row(3) = valsuma(2)
        row(4) = valsuma(3)
        row(5) = ""
        row(6) = valsuma(5)
        row(7) = valsuma(6)
        row(8) = valsuma(7)
        row(9) = valsuma(8)
        row(10) = valsuma(9)
        row(11) = valsuma(10)
        row(12) = ""
        tab.Rows.Add(row)

        Return tab
    End Function
    ''' <summary>
    ''' Loads the month's declaration through Firma and takes one field value from it. The value is
    ''' returned only if it parses as a date; otherwise, or on any exception, an empty string is
    ''' returned.
    ''' </summary>
    Private Function DeklaracjaDataPrzekazaniaZaliczki(ByVal Rok As Integer, ByVal Miesiac As Integer) As String
        ' A new Firma instance is created on every call, so one card creates twelve.
        Dim f As New Firma(False)
        Try
            Dim d As Firma.structDeklaracjaPIT
            d = f.DeklaracjaPITGet("pit4", Rok, Miesiac, 0)
            Dim s As String
            s = d.PolaFieldValue(57)
            If Not IsDate(s) Then s = ""
            Return s
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Zwraca listę sumaryczną dla pracowników z grupy
    ''' </summary>
    Public Function KartaWynagrodzenLista(ByVal PracGroupID As Long, ByVal ROk As Integer) As DataTable
        'Funkcja zwraca listę

        Dim tab As New DataTable("karta")

        ' K1 holds the ordinal, K2 the employee name and K3 to K12 the ten yearly amounts, in the
        ' same order as the card's columns 1 to 11 but without the running-total column.
        For i As Integer = 1 To 12
            tab.Columns.Add("K" & i)
        Next
        Dim wp, wsum As Integer
        Dim prac As Kadry, data As DataTable
        Dim row As DataRow
        Dim Rowval As Decimal
        prac = New Kadry
        'Pobranie listy pracowników
        data = prac.PracownicyIDFromGroupFIltr(PracGroupID, 0, Nothing, 0, "")
        ' A progress window is updated for each employee and closed after the loop.
        Dim wait As New frmMessage
        wp = 1
        wsum = data.Rows.Count
        ' The ordinal is advanced only when a row is actually added, so the numbering has no gaps
        ' when employees are skipped.
        Dim prawidlowe_w As Integer
        prawidlowe_w = 1
        For Each row In data.Rows
            Dim UZdata As structUmowaZlecenieWynagrodzenie
            ' Progress is a percentage of employees visited: with four employees it shows 25, 50,
            ' 75 and 100. With no employees the loop never runs, so no division by zero happens.
            wait.ShowMessage("Generuje listę", wp / wsum * 100)
            Dim w_tablicy As Boolean
            Dim PracID As Long
            PracID = row("id")
            w_tablicy = False
            Dim tabrow As DataRow
            tabrow = tab.NewRow()

            tabrow(0) = prawidlowe_w

            tabrow(1) = row("name")

            ' Contracts are always included here, covering months 1 to 12 with no tax-type filter,
            ' unlike the card, which has inclusion flags.
            UZdata = UZObliczoneGet(PracID, ROk, 1, 12, enUmowaZleceiaTyp.Wszystkie, enSkladnikiWedlugTypu.Standard, "")

            Rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.Podstopodatk, ROk, 1, 12, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            Rowval = Rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.Podstopodatk, UZdata)
            ' A row is kept only if at least one amount is positive, so employees whose totals are
            ' all zero or negative are left out.
            If Rowval > 0 Then w_tablicy = True
            tabrow(2) = Rowval

            Rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.KosztyUzyskania, ROk, 1, 12, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            ' As on the card, costs combine two payroll categories with the contract costs.
            Rowval = Rowval + GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.KosztyAutorskie, ROk, 1, 12, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            Rowval = Rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.KosztyUzyskania, UZdata)
            If Rowval > 0 Then w_tablicy = True
            tabrow(3) = Rowval

            Rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZusSklSumaUB, ROk, 1, 12, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            Rowval = Rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklSumaUB, UZdata)
            If Rowval > 0 Then w_tablicy = True
            tabrow(4) = Rowval

            Rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.Dochod, ROk, 1, 12, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            Rowval = Rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.Dochod, UZdata)
            If Rowval > 0 Then w_tablicy = True
            tabrow(5) = Rowval

            Rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.PodstawaNaliczeniaPodatku, ROk, 1, 12, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            Rowval = Rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.PodstawaNaliczeniaPodatku, UZdata)
            If Rowval > 0 Then w_tablicy = True
            tabrow(6) = Rowval

            Rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.NaliczonyPodatek, ROk, 1, 12, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            Rowval = Rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.NaliczonyPodatek, UZdata)
            If Rowval > 0 Then w_tablicy = True
            tabrow(7) = Rowval


            Rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.UlgaPodatkowa, ROk, 1, 12, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            Rowval = Rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.UlgaPodatkowa, UZdata)
            If Rowval > 0 Then w_tablicy = True
            tabrow(8) = Rowval
            Rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZusSklZdrow, ROk, 1, 12, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            Rowval = Rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklZdrow, UZdata)
            If Rowval > 0 Then w_tablicy = True
            tabrow(9) = Rowval


            Rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZusSklZdrowOdliczana, ROk, 1, 12, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            Rowval = Rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZusSklZdrowOdliczana, UZdata)
            If Rowval > 0 Then w_tablicy = True
            tabrow(10) = Rowval

            Rowval = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZaliczkaNaPodatek, ROk, 1, 12, enSkladnikiWedlugTypu.Standard, enOkresTyp.PlaceIUmowy, False, 0, "")
            Rowval = Rowval + UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZaliczkaNaPodatek, UZdata)
            If Rowval > 0 Then w_tablicy = True
            tabrow(11) = Rowval
            ' Adding the row and advancing the ordinal happen together, which keeps K1 equal to
            ' the row's position in the table.
            If w_tablicy = True Then
                tab.Rows.Add(tabrow)
                prawidlowe_w = prawidlowe_w + 1
            End If
            wp = wp + 1
        Next
        ' Set to 100% before closing so the last displayed state is complete.
        wait.ShowMessage("Wykonano", 100)
        wait.Close()

        Return tab
    End Function

    ''' <summary>
    ''' Builds one aggregated amount per bank_id for the chosen transfer type and passes the query
    ''' result to the PrzelewyGetList overload that takes a DataTable. Payroll and contract
    ''' transfers are filtered by period; advances are filtered by year and month.
    ''' </summary>
    Public Function PrzelewyGetList(ByVal Rok As Integer, Mies As Integer, ByVal Typ As enPrzelewyTyp, Optional ByVal OkresID As String = "") As DataTable
        Dim sql As String
        sql = "SELECT pracownicy.bank_id AS id,"
        Select Case Typ
            Case enPrzelewyTyp.ZaWyplaty
                sql = sql & "SUM(skl_wartosc) AS suma FROM pl_obliczone INNER JOIN pracownicy ON pl_obliczone.prac_id=pracownicy.id"
                ' OkresID is inserted verbatim after IN, so it must be a parenthesised list such
                ' as "(12,13)". An empty value becomes "(0)".
                If OkresID = "" Then OkresID = "(0)"
                sql = sql & " WHERE pl_obliczone.okres_id IN " & OkresID
                ' Only components that PodajAllIdzTraktujJako returns for the ROR category are
                ' summed. Its result is also placed after IN, so it must be a parenthesised list.
                sql = sql & " AND pl_obliczone.skl_id IN " & PodajAllIdzTraktujJako(enSkladnikiTraktujJako.ROR)
            Case enPrzelewyTyp.ZaUmowyZlecenia
                ' A contract transfer equals VAT plus net amount minus deductions, counting only
                ' bills with formaplatnosci=1.
                sql = sql & "SUM(KWOTA_vat) + SUM(KWOTA_netto) - SUM (kwota_potracen) as suma FROM UmowyZleceniaRachunki "
                sql = sql & "INNER JOIN pracownicy ON UmowyZleceniaRachunki.prac_id=pracownicy.id "
                If OkresID = "" Then OkresID = "(0)"
                sql = sql & " WHERE okres_id IN " & OkresID
                sql = sql & " and formaplatnosci=1"
            Case enPrzelewyTyp.ZaZaliczki
                sql = sql & "SUM(pl_zaliczki.kwota) AS suma FROM pl_zaliczki INNER JOIN pracownicy ON pl_zaliczki.prac_id=pracownicy.id"
                ' Rok and Mies are used only by this branch; the other two branches ignore them.
                sql = sql & " WHERE pl_zaliczki.rok=" & Rok & " and pl_zaliczki.mies=" & Mies
            Case Else
                MsgBox("Błąd - skontaktuj się z autorem", MsgBoxStyle.Critical)
        End Select
        ' Grouping by bank gives one summed row per bank across all its employees.
        sql = sql & " GROUP BY pracownicy.bank_id"

        Return PrzelewyGetList(Common.ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET"))

    End Function
    ''' <summary>
    ''' Returns one row per person with name, two formatted address lines, account, amount and
    ''' separate postcode, city and street columns. It can be limited to one bank.
    ''' </summary>
    Public Function PrzelewyGetListDetail(ByVal Rok As Integer, Mies As Integer, ByVal BankID As Long, ByVal Typ As enPrzelewyTyp, Optional ByVal OkresID As String = "") As DataTable
        Dim sql As String
        sql = ""

        sql = "SELECT pracownicy.nazwisko + ' ' + pracownicy.imie1 as name,"
        ' ISNULL stops one missing address part from turning the whole SQL Server string
        ' concatenation into NULL.
        sql = sql & "ISNULL(pracownicy.kod,'') + ' ' + ISNULL(pracownicy.miasto,'') as adres1,ISNULL(pracownicy.ulica,'') + ' ' + ISNULL(pracownicy.nrdomu,'') + ' ' + ISNULL(pracownicy.nrmieszkania,'') as adres2,"
        sql = sql & " pracownicy.bank_konto as konto,"

        Select Case Typ
            Case enPrzelewyTyp.ZaWyplaty
                sql = sql & "SUM(skl_wartosc) AS kwota "
                sql = sql & ",ISNULL(pracownicy.kod,'') as kodpocztowy, ISNULL(pracownicy.miasto,'') as miejscowosc,ISNULL(pracownicy.ulica,'') as ulica "
                sql = sql & "FROM pl_obliczone INNER JOIN pracownicy ON pl_obliczone.prac_id=pracownicy.id"
                ' As in PrzelewyGetList, the period list is inserted verbatim after IN.
                If OkresID = "" Then OkresID = "(0)"
                sql = sql & " WHERE pl_obliczone.okres_id IN " & OkresID
                sql = sql & " AND pl_obliczone.skl_id IN " & PodajAllIdzTraktujJako(enSkladnikiTraktujJako.ROR)
            Case enPrzelewyTyp.ZaUmowyZlecenia
                sql = sql & "SUM(KWOTA_vat) + SUM(KWOTA_netto) - SUM(kwota_potracen) AS kwota "
                sql = sql & ",ISNULL(pracownicy.kod,'') as kodpocztowy, ISNULL(pracownicy.miasto,'') as miejscowosc,ISNULL(pracownicy.ulica,'') as ulica "
                sql = sql & "FROM UmowyZleceniaRachunki INNER JOIN pracownicy ON UmowyZleceniaRachunki.prac_id=pracownicy.id "
                If OkresID = "" Then OkresID = "(0)"
                sql = sql & " WHERE okres_id IN " & OkresID
                sql = sql & " and formaplatnosci=1"
            Case enPrzelewyTyp.ZaZaliczki
                ' Advances are not summed, so each advance record becomes its own row.
                sql = sql & "pl_zaliczki.kwota "
                sql = sql & ",ISNULL(pracownicy.kod,'') as kodpocztowy, ISNULL(pracownicy.miasto,'') as miejscowosc,ISNULL(pracownicy.ulica,'') as ulica "
                sql = sql & "FROM pl_zaliczki INNER JOIN pracownicy ON pl_zaliczki.prac_id=pracownicy.id"
                sql = sql & " WHERE pl_zaliczki.rok=" & Rok & " and pl_zaliczki.mies=" & Mies
        End Select
        ' A BankID of 0 means all banks. Any other value adds a condition after the WHERE clause
        ' built by each branch.
        If BankID <> 0 Then
            sql = sql & " AND pracownicy.bank_id=" & BankID
        End If
        ' Only the summed types are grouped, by every selected person column, giving one row per
        ' person and account. Advances stay ungrouped, so two advances in one month produce two
        ' rows.
        Select Case Typ
            Case enPrzelewyTyp.ZaWyplaty, enPrzelewyTyp.ZaUmowyZlecenia
                sql = sql & " GROUP BY pracownicy.nazwisko,pracownicy.imie1,pracownicy.kod,pracownicy.miasto,pracownicy.ulica,pracownicy.nrdomu,pracownicy.nrmieszkania,pracownicy.bank_konto"
        End Select
        ' The query result is returned as it is, without the post-processing overload that
        ' PrzelewyGetList uses.
        Return Common.ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
    End Function

End Class
