' Builds the pick lists for tax and bank transfers and the benefit card table for one employee and
' year, as part of Place. The transfer lists are tables with columns id and name, whose labels
' embed an amount. The tax lists take it from a summed query, a stored PIT-4 declaration or a
' computed total, and the bank list from caller rows. KartaZasilkowa walks the absences returned
' by CzasPracy and fills one 16-column row per kept absence: payroll list data, benefit label,
' daily base, tax and net, running benefit-day totals and the reference period. Those running
' totals and the reference-period columns carry state from row to row, so each row depends on the
' absences read before it. Option Strict Off is what lets the untyped DataRow values below be
' assigned straight to Integer, Date and Decimal variables.
Option Strict Off
Option Explicit On

Imports Lanlerix.Common.ADONET
Imports System.Math
Imports Lanlerix.Common.Formating

Partial Public Class Place
    Inherits BaseLogic

#Region "Przelewy"

    ''' <summary>
    ''' Returns at most one row: the company tax office ID and a label with the tax summed from
    ''' contract bills for the month. When the sum query returns no row, the table stays empty.
    ''' </summary>
    Public Function PrzelewyGetListUmowyZleceniaPodatek(ByVal Rok As Integer, ByVal Mies As Integer, ByVal Zryczaltowany As Boolean) As DataTable

        Dim dtKwoty As DataTable = PrzelewyGetListUmowyZleceniaPodatekKwoty(Rok, Mies, Zryczaltowany)

        Dim dtReturn As New DataTable("Przelewy")
        With dtReturn
            Dim Cols As DataColumnCollection = .Columns
            Cols.Add("id", GetType(Long))
            Cols.Add("name", GetType(String))
        End With
        ' An aggregate without GROUP BY gives one row even when nothing matches. Its NULL sum then
        ' shows as zero through CorrectNull.
        If dtKwoty.Rows.Count > 0 Then
            Dim F As New Firma(False)
            Dim US As CalritixCommon.structUrzadSkarbowy = F.UrzadSkarbowy

            Dim R As DataRow
            R = dtReturn.NewRow
            R.Item(0) = US.ID
            R.Item(1) = "Do: US firmy (" & FormatToDecimal(CType(CorrectNull(dtKwoty.Rows(0).Item("suma"), 0), Decimal)) & ")"
            dtReturn.Rows.Add(R)

        End If
        Return dtReturn
    End Function

    ''' <summary>
    ''' Returns the raw one-column table (suma) that PrzelewyGetListUmowyZleceniaPodatek formats.
    ''' Rok and Mies bound the settlement periods from Mies to Mies, so a single month is covered.
    ''' </summary>
    Public Function PrzelewyGetListUmowyZleceniaPodatekKwoty(ByVal Rok As Integer, ByVal Mies As Integer, ByVal Zryczaltowany As Boolean) As DataTable

        Dim Sql As String
        Dim dtReturn As DataTable

        Sql = "SELECT SUM(KWOTA_podatek) as suma FROM UmowyZleceniaRachunki "
        ' The helper's text goes right after IN, so it has to supply the whole bracketed set of
        ' period ids.
        Sql &= "WHERE okres_id IN " & OkresyRozliczWMiesiacuGetSql(Rok, Mies, Mies, enSkladnikiWedlugTypu.Standard, False)

        ' Zryczaltowany picks the flat-rate bills (type above zero) or the others (type zero). No
        ' case lets both kinds into one sum.
        Sql &= " and podatek_zryczaltowany_typ" & IIf(Zryczaltowany, ">0", "=0")


        dtReturn = GetQuery(ConnectionString, Sql, False, "ADO.NET")

        Return dtReturn

    End Function
    ''' <summary>
    ''' Always returns exactly one row for the company tax office. A saved PIT-4 declaration for the
    ''' month wins over a fresh calculation.
    ''' </summary>
    Public Function PrzelewyGetListDeklaracjaPIT4(ByVal Rok As Integer, ByVal Mies As Integer) As DataTable
        Dim dtReturn As New DataTable("Przelewy")
        With dtReturn
            Dim Cols As DataColumnCollection = .Columns
            Cols.Add("id", GetType(Long))
            Cols.Add("name", GetType(String))
        End With
        Dim R As DataRow = dtReturn.NewRow
        Dim F As New Firma(False)
        Dim US As CalritixCommon.structUrzadSkarbowy = F.UrzadSkarbowy
        R.Item(0) = US.ID
        Dim Kwota As Decimal = 0
        Dim S As Firma.structDeklaracjaPIT = F.DeklaracjaPITGet("PIT4", Rok, Mies, 0)
        ' The declaration lookup returns ID 0 or less when none is saved. Only then is the tax
        ' recomputed by obliczPodatekPIT.
        If S.ID > 0 Then
            Kwota = S.PolaFieldValue(53)
        Else : Kwota = obliczPodatekPIT(Rok, Mies)
        End If
        R.Item(1) = "Do: US firmy (" & FormatToDecimal(Kwota) & ")"
        dtReturn.Rows.Add(R)
        Return dtReturn
    End Function
    ''' <summary>
    ''' Totals the month's tax for the whole company: payroll advances plus non-flat-rate contract
    ''' advances plus the surcharge, minus refunds. Example: advances 1000, contract advances 200,
    ''' surcharge source value -50 (negated to 50), refund 30 gives 1000 + 200 + 50 - 30 = 1220.
    ''' </summary>
    Private Function obliczPodatekPIT(ByVal Rok As Integer, ByVal Miesiac As Integer) As Decimal
        Dim Pracownik As Integer = -14 ' Firmy
        Dim ZaliczkaNaPodatek As Decimal = GetObliczonaKwotaExt(Pracownik, enSkladnikiTraktujJako.ZaliczkaNaPodatek, Rok, Miesiac, Miesiac, enSkladnikiWedlugTypu.US, enOkresTyp.Place, False, 0, "")
        ' The contract figures are fetched as a set by UZObliczoneGet and handed straight to
        ' UzObliczoneGetWartosc. That call keeps only the advance without the flat-rate tax, which
        ' matches the filter used for the non-flat-rate transfer list.
        Dim ZaliczkaNaPodatekUZ As Decimal = UzObliczoneGetWartosc(enSkladnikiTraktujJako.ZaliczkaNaPodatekBezZryczaltowanego, _
                                                                     UZObliczoneGet(-1, Rok, Miesiac, Miesiac, enUmowaZleceiaTyp.Wszystkie, enSkladnikiWedlugTypu.US, ""))
        ' The surcharge is negated here, so a negative source value raises the total and a
        ' positive one lowers it.
        Dim DoplataPodatku As Decimal = -(GetObliczonaKwotaExt(Pracownik, enSkladnikiTraktujJako.DoplataPodatku, Rok, Miesiac, Miesiac, enSkladnikiWedlugTypu.US, enOkresTyp.Place, False, 0, ""))
        Dim ZwrotPodatku As Decimal = GetObliczonaKwotaExt(Pracownik, enSkladnikiTraktujJako.ZwrotPodatku, Rok, Miesiac, Miesiac, enSkladnikiWedlugTypu.US, enOkresTyp.Place, False, 0, "")
        Dim Wartosc As Decimal = ZaliczkaNaPodatek + ZaliczkaNaPodatekUZ + DoplataPodatku - ZwrotPodatku
        Return Wartosc
    End Function
#End Region



    ''' <summary>
    ''' Turns bank sum rows into labelled pick list rows, one output row per input row. The input
    ''' needs an id column (bank ID, NULL read as 0) and a suma column.
    ''' </summary>
    Private Function PrzelewyGetList(ByVal dt As DataTable) As DataTable
        Dim dtReturn As New DataTable("Przelewy")
        With dtReturn
            Dim Cols As DataColumnCollection = .Columns
            Cols.Add("id", GetType(Long))
            Cols.Add("name", GetType(String))
        End With
        ' One CalritixCommon instance serves every bank lookup in the loop.
        Dim CalritixCominon As New CalritixCommon

        Dim R As DataRow

        For Each Przelew As DataRow In dt.Rows
            R = dtReturn.NewRow
            Dim BankID As Long = CorrectNull(Przelew.Item("id"), 0)
            R.Item(0) = BankID
            ' An ID of zero or less, including a NULL id, means no bank is chosen, so the label
            ' says so instead of looking up a bank.
            If BankID > 0 Then
                Dim B As CalritixCommon.structBank = CalritixCominon.BankFromID(BankID)
                ' Unlike id, suma is converted without a null default, so callers must supply a
                ' value in every row.
                R.Item(1) = "Do: " & B.Nazwa & " (" & FormatToDecimal(CType(Przelew.Item("suma"), Decimal)) & ")"
            Else
                R.Item(1) = "Do: Nie wybrany (" & FormatToDecimal(CType(Przelew.Item("suma"), Decimal)) & ")"
            End If
            dtReturn.Rows.Add(R)
        Next
        Return dtReturn
    End Function

    ''' <summary>
    ''' Builds the benefit card, with all 16 columns typed as String. The loop fills them by index:
    ''' 0-2 payroll list, 3-5 dates and days, 6 daily base, 7 base total, 8 blank, 9 tax, 10 net, 11
    ''' benefit label, 12 disease code, 13 reference period, 14 average, 15 day totals.
    ''' </summary>
    Public Function KartaZasilkowa(ByVal PracID As Long, ByVal Rok As Integer) As DataTable
        Dim dtReturn As New DataTable
        For Kol As Integer = 1 To 16
            dtReturn.Columns.Add("C" & Kol, GetType(String))
        Next
        Dim CzasPracy As New CzasPracy
        Dim dtNieobekosci As DataTable = CzasPracy.NieobecnosciKartaZasilkowa(PracID, Rok, False)

        Dim LP As Integer = 0
        ' The tax rate is read as in force on 31 December of the card year, and that one rate
        ' serves every row.
        Dim ProcPodatek As Decimal = StalaFinansowaGet(enStaleFinansowe.podatek_procent_1, DateSerial(Rok, 12, 31), False)
        Dim NrWiersza As Integer = 0


        Dim R As DataRow
        ' Both arrays hold seven slots (0 to 6), one per benefit group: 0 sickness, 1
        ' rehabilitation, 2 maternity, 3 paternity, 4 childcare leave, 5 parental, 6 additional
        ' maternity. They persist across all rows, so every total is cumulative.
        Dim aSumaDniChorobowe(6) As Integer
        ' A slot still equal to Nothing means that group has not been seen yet. The 61-day reset
        ' test below skips such slots.
        Dim adOkresyKoniec(6) As Date
        Dim Rodzaj As Integer
        Dim Miesiac As Integer
        Dim MiesPlaca As Integer
        Dim Procent As Decimal
        Dim WyliczacProcentyPodstawa As Boolean
        Dim ListaPlac As Place.structListaPlac
        Dim Licznik As Integer
        Dim Nieobecnosc As CzasPracy.structNieobecnosc
        Dim Okres As Place.structOkres
        Dim NBNieobecnosc As CzasPracy.structNieobecnosc
        For Each dNB As DataRow In dtNieobekosci.Rows
            R = dtReturn.NewRow

            Rodzaj = dNB.Item("typ")

            ' MiesPlaca is the payroll month the benefit was paid in, and the amount and list
            ' lookups use it. Miesiac is the month the absence started, and it is used for the
            ' percentage lookups and the first reference period.
            MiesPlaca = dNB.Item("platna_Mies")
            Dim dt As Date = dNB.Item("data_od")
            Miesiac = dt.Month
            ' Reset to 1 each row, so kinds without a percentage lookup pass a full rate to
            ' GetSrednieDzienneWYnagrodzenie.
            Procent = 1

            ' Childcare leave kinds get no base, tax or payroll list columns. Columns 0-2 and 6-12
            ' are left unset for them, apart from the label in column 11.
            Select Case Rodzaj
                Case CzasPracy.enNieobecnosciTypy.UrlopWychowawczy, CzasPracy.enNieobecnosciTypy.NieplanowanyUrlopWychowawczy, CzasPracy.enNieobecnosciTypy.UrlopWychowawczyCzesciowy
                    WyliczacProcentyPodstawa = False
                Case Else
                    WyliczacProcentyPodstawa = True
            End Select

            If WyliczacProcentyPodstawa Then

                ListaPlac = ListaPlacGet(PracID, Rok, MiesPlaca)
                If ListaPlac.ID > 0 Then
                    R.Item(0) = ListaPlac.Numer
                    R.Item(1) = ListaPlac.Data
                    R.Item(2) = ListaPlac.PracRow
                Else
                    R.Item(0) = ""
                    R.Item(1) = ""
                    R.Item(2) = ""
                End If

            End If
            Dim Dni As Integer = dNB.Item("dninb")

            R.Item(3) = dNB.Item("data_od")
            R.Item(4) = dNB.Item("data_do")
            R.Item(5) = Dni

            ' Only the additional maternity and parental kinds carry a percent in the label.
            ' Example: DodatkowyUrlopMacierzynskiZas80 with Procent 0.5 hands 0.8 × 0.5 × 100 = 40
            ' to Zaokr for the label.
            Select Case Rodzaj
                Case CzasPracy.enNieobecnosciTypy.DodatkowyUrlopMacierzynskiZas
                    Procent = ProcDlaMacierzynskiegoDodatkowego(PracID, DateSerial(Rok, Miesiac, 1))
                    R.Item(11) = GetNBSHortName(CType(Rodzaj, CzasPracy.enNieobecnosciTypy), Zaokr(Procent * 100, 0.1))
                Case CzasPracy.enNieobecnosciTypy.DodatkowyUrlopMacierzynskiZas80
                    Procent = ProcDlaMacierzynskiegoDodatkowego(PracID, DateSerial(Rok, Miesiac, 1))
                    R.Item(11) = GetNBSHortName(CType(Rodzaj, CzasPracy.enNieobecnosciTypy), Zaokr(0.8 * Procent * 100, 0.1))
                Case CzasPracy.enNieobecnosciTypy.UrlopRodzicielskiZas60
                    Procent = ProcDlaRodzicielskiego(PracID, DateSerial(Rok, Miesiac, 1), enSkladnikiTraktujJako.ZasilekRodzicielski60)
                    R.Item(11) = GetNBSHortName(CType(Rodzaj, CzasPracy.enNieobecnosciTypy), Zaokr(0.6 * Procent * 100, 0.1))
                Case CzasPracy.enNieobecnosciTypy.UrlopRodzicielskiZas80
                    Procent = ProcDlaRodzicielskiego(PracID, DateSerial(Rok, Miesiac, 1), enSkladnikiTraktujJako.ZasilekRodzicielski80)
                    R.Item(11) = GetNBSHortName(CType(Rodzaj, CzasPracy.enNieobecnosciTypy), Zaokr(0.8 * Procent * 100, 0.1))
                Case Else
                    R.Item(11) = GetNBSHortName(CType(Rodzaj, CzasPracy.enNieobecnosciTypy), "")
            End Select

            ' Each kind reads its own computed benefit component for the payroll month. Sickness
            ' at 100 adds two components together, while the three maternity kinds share one
            ' component and differ only in the numeric argument passed.
            Dim Kwota As Decimal = 0
            Select Case Rodzaj
                Case CzasPracy.enNieobecnosciTypy.Nieobecnoscizpowoduchoroby
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekChorobowy100, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                    Kwota += GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekChorobowy100UbezpChor, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                Case CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Zas
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekChorobowy70, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                Case CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyZas
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekChorobowy, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekRehabilitacyjny, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny100
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekRehabilitacyjny100, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekRehabilitacyjny90, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                Case CzasPracy.enNieobecnosciTypy.Urlopmacierzynski
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekMacierzynski, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 141, "")
                Case CzasPracy.enNieobecnosciTypy.DodatkowyUrlopMacierzynskiZas
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekMacierzynski, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 8001, "")
                Case CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiZas
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekMacierzynski, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 8002, "")
                Case CzasPracy.enNieobecnosciTypy.UrlopOjcowski
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekOpiekunczy, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                ' Childcare leave is listed so that it matches no later case, and its amount stays
                ' 0.
                Case CzasPracy.enNieobecnosciTypy.UrlopWychowawczy, CzasPracy.enNieobecnosciTypy.NieplanowanyUrlopWychowawczy, CzasPracy.enNieobecnosciTypy.UrlopWychowawczyCzesciowy
                Case CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiZas80
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekMacierzynski80, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                Case CzasPracy.enNieobecnosciTypy.DodatkowyUrlopMacierzynskiZas80
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekMacierzynskiDodatkowy80, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                Case CzasPracy.enNieobecnosciTypy.UrlopOjcowskiZas
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekOpiekunczy, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                Case CzasPracy.enNieobecnosciTypy.UrlopRodzicielskiZas60
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekRodzicielski60, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                Case CzasPracy.enNieobecnosciTypy.UrlopRodzicielskiZas80
                    Kwota = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.ZasilekRodzicielski80, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
            End Select

            ' The Then branch is empty on purpose. A kind that needs a base but shows no paid
            ' amount is dropped from the card. Childcare rows always pass, because
            ' WyliczacProcentyPodstawa is False for them.
            If WyliczacProcentyPodstawa And Kwota = 0 Then
            Else

                Select Case Rodzaj
                    Case CzasPracy.enNieobecnosciTypy.Nieobecnoscizpowoduchoroby, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Zas, CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyZas
                        ' A group's counter restarts when more than 61 days pass between its last
                        ' end and the new start. Example: last end 1 March, so the limit is 1 May;
                        ' a start on 2 May resets and a start on 1 May continues.
                        If adOkresyKoniec(0) <> Nothing AndAlso adOkresyKoniec(0).AddDays(61) < dNB.Item("data_od") Then
                            aSumaDniChorobowe(0) = 0
                        End If
                        aSumaDniChorobowe(0) += Dni
                        adOkresyKoniec(0) = dNB.Item("data_do")
                    Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny100, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90
                        If adOkresyKoniec(1) <> Nothing AndAlso adOkresyKoniec(1).AddDays(61) < dNB.Item("data_od") Then
                            aSumaDniChorobowe(1) = 0
                        End If
                        aSumaDniChorobowe(1) += Dni
                        adOkresyKoniec(1) = dNB.Item("data_do")
                    Case CzasPracy.enNieobecnosciTypy.Urlopmacierzynski, CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiZas, CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiZas80
                        If adOkresyKoniec(2) <> Nothing AndAlso adOkresyKoniec(2).AddDays(61) < dNB.Item("data_od") Then
                            aSumaDniChorobowe(2) = 0
                        End If
                        aSumaDniChorobowe(2) += Dni
                        adOkresyKoniec(2) = dNB.Item("data_do")
                    Case CzasPracy.enNieobecnosciTypy.UrlopOjcowski, CzasPracy.enNieobecnosciTypy.UrlopOjcowskiZas
                        If adOkresyKoniec(3) <> Nothing AndAlso adOkresyKoniec(3).AddDays(61) < dNB.Item("data_od") Then
                            aSumaDniChorobowe(3) = 0
                        End If
                        aSumaDniChorobowe(3) += Dni
                        adOkresyKoniec(3) = dNB.Item("data_do")
                    Case CzasPracy.enNieobecnosciTypy.UrlopWychowawczy, CzasPracy.enNieobecnosciTypy.NieplanowanyUrlopWychowawczy, CzasPracy.enNieobecnosciTypy.UrlopWychowawczyCzesciowy
                        If adOkresyKoniec(4) <> Nothing AndAlso adOkresyKoniec(4).AddDays(61) < dNB.Item("data_od") Then
                            aSumaDniChorobowe(4) = 0
                        End If
                        aSumaDniChorobowe(4) += Dni
                        adOkresyKoniec(4) = dNB.Item("data_do")
                    ' Parental and additional maternity groups never reset and only accumulate
                    ' across the year.
                    Case CzasPracy.enNieobecnosciTypy.UrlopRodzicielskiZas60, CzasPracy.enNieobecnosciTypy.UrlopRodzicielskiZas80
                        aSumaDniChorobowe(5) += Dni
                        adOkresyKoniec(5) = dNB.Item("data_do")
                    Case CzasPracy.enNieobecnosciTypy.DodatkowyUrlopMacierzynskiZas, CzasPracy.enNieobecnosciTypy.DodatkowyUrlopMacierzynskiZas80
                        aSumaDniChorobowe(6) += Dni
                        adOkresyKoniec(6) = dNB.Item("data_do")

                End Select
                ' Days carried over from the previous year are added once, on the first kept row.
                ' This happens only when the same absence kind covers both 31 December and 1
                ' January. Because the current row's days were already added, that first row's
                ' total includes both.
                Nieobecnosc = CzasPracy.NieobecnosciwDniu(PracID, DateSerial(Rok - 1, 12, 31))
                If NrWiersza = 0 AndAlso Nieobecnosc.ID > 0 Then
                    NBNieobecnosc = CzasPracy.NieobecnosciwDniu(PracID, DateSerial(Rok, 1, 1))
                    If NBNieobecnosc.ID > 0 AndAlso Nieobecnosc.Typ = NBNieobecnosc.Typ Then
                        Dim DniZasilkowe As CzasPracy.structDniZasilkowe = CzasPracy.DniZasilkowe(PracID, Rok - 1)
                        Select Case Nieobecnosc.Typ
                            ' The carried-over day kinds map into the same slots as above, except
                            ' that additional maternity carry-over goes to slot 6.
                            Case CzasPracy.enNieobecnosciTypy.NieobzpowoduchorobyZas, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby100Zas, CzasPracy.enNieobecnosciTypy.Nieobzpowoduchoroby70Zas
                                aSumaDniChorobowe(0) += DniZasilkowe.ChoroboweZ
                            Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny100, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90
                                aSumaDniChorobowe(1) += DniZasilkowe.Rehabilitacyjne
                            Case CzasPracy.enNieobecnosciTypy.Urlopmacierzynski
                                aSumaDniChorobowe(2) += DniZasilkowe.Macierzynskie
                            Case CzasPracy.enNieobecnosciTypy.UrlopMacierzynskiDodatkowy
                                aSumaDniChorobowe(6) += DniZasilkowe.MacierzynskieDod
                            Case CzasPracy.enNieobecnosciTypy.UrlopOjcowski
                                aSumaDniChorobowe(3) += DniZasilkowe.MacierzynskieOjcowskie
                        End Select
                    End If
                End If
                ' Column 15 is built by GetSumDni from all seven counters as they stand after this
                ' row.
                R.Item(15) = GetSumDni(aSumaDniChorobowe)

                If WyliczacProcentyPodstawa Then
                    Dim BazaProcent As Decimal = 0
                    Select Case Rodzaj
                        ' Rehabilitation uses its own daily average. Every other kind uses the
                        ' sickness daily average, which GetSrednieDzienneWYnagrodzenie then scales
                        ' with the kind and Procent.
                        Case CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny100, CzasPracy.enNieobecnosciTypy.Okresrehabilitacyjny90
                            BazaProcent = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.SrednieDzienneZasilekRehab, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                        Case Else
                            BazaProcent = GetObliczonaKwotaExt(PracID, enSkladnikiTraktujJako.SrednieDzienWynChoroba, Rok, MiesPlaca, MiesPlaca, enSkladnikiWedlugTypu.Obliczenia, enOkresTyp.PlaceIUmowy, False, 0, "")
                    End Select
                    BazaProcent = GetSrednieDzienneWYnagrodzenie(CType(Rodzaj, CzasPracy.enNieobecnosciTypy), BazaProcent, Procent)
                    ' Example: daily base 120.50 over 10 days gives 1205.00.
                    Dim BazaChoroby As Decimal = (BazaProcent * Dni)
                    Dim ZusKwota As Decimal
                    ' Years before 2006 apply a fixed 0.19 with Zaokr step 0.1, and later years
                    ' apply the constant rate with step 1. With the example, 1205 × 0.19 = 228.95
                    ' goes to Zaokr, and the net is 1205 minus the result.
                    If Rok < 2006 Then ZusKwota = Zaokr(CType(BazaChoroby * 0.19, Decimal), 0.1) _
                    Else ZusKwota = Zaokr(BazaChoroby * ProcPodatek, 1)
                    Dim NetoKwota As Decimal = BazaChoroby - ZusKwota
                    R.Item(6) = BazaProcent
                    R.Item(7) = BazaChoroby
                    R.Item(8) = ""
                    R.Item(9) = ZusKwota
                    R.Item(10) = NetoKwota
                    R.Item(12) = CorrectNull(dNB.Item("KodChoroby"), "")
                End If

                ' This count of months is used both for the sum window below and in GetOkres, so
                ' columns 13 and 14 describe the same span.
                Dim ChoroboweLiczonezmies As Integer = GetChoroboweLiczonezMies(DateSerial(Rok, MiesPlaca, 1), PracID, 1)
                Okres = New Place.structOkres
                Okres.Rok = Rok
                Okres.Miesiac = MiesPlaca
                ' A fresh period per row, with the payment day set to 31.
                Okres.WyplataDzien = 31

                ' Licznik is only read after this call, so any nonzero value in it comes from the
                ' call.
                Dim WartoscProcentow As Decimal = ObliczonyPopGetSuma(PracID, Okres, "placeskladniki.traktuj_jako=" & 24, enSkladnikOkresySum.PoprzednieMies, ChoroboweLiczonezmies, Licznik, False, enSkladnikiWedlugTypu.Standard, True, 0, Nothing, False)

                ' The sum becomes a per-month average rounded with step 0.01. Example: 3000 over 3
                ' gives 1000.00. With Licznik at 0 the raw sum is kept.
                If Licznik > 0 Then
                    WartoscProcentow = Zaokr(WartoscProcentow / Licznik, 0.01)
                End If


                ' LP is the payroll month of the previous kept row, and 0 before the first. The
                ' period is written again on the first row or after a gap of more than three
                ' months, and otherwise shown as "jw.". Example: LP 2 with MiesPlaca 5 gives
                ' "jw.", while MiesPlaca 6 recalculates.
                If LP = 0 Or LP + 3 < MiesPlaca Then
                    If LP = 0 Then
                        Dim ChorobaWPoprzednimRoku As Integer
                        ' On the first row, a sickness month found in the previous year sets where
                        ' the period ends: the month before it. Month 1 therefore wraps to
                        ' December two years back, and 4 gives March of the previous year.
                        ChorobaWPoprzednimRoku = CzasPracy.ChorobaWPoprzednimRokuGetMIes(PracID, Rok - 1)
                        If ChorobaWPoprzednimRoku > 0 Then
                            If ChorobaWPoprzednimRoku = 1 Then
                                R.Item(13) = GetOkres(Rok - 2, 12, ChoroboweLiczonezmies)
                            Else
                                R.Item(13) = GetOkres(Rok - 1, ChorobaWPoprzednimRoku - 1, ChoroboweLiczonezmies)
                            End If
                        Else
                            R.Item(13) = GetOkres(Rok, Miesiac, ChoroboweLiczonezmies)
                        End If
                    Else
                        R.Item(13) = GetOkres(Rok, MiesPlaca, ChoroboweLiczonezmies)
                    End If
                    ' Trim strips any leading space left by the space in the format pattern.
                    R.Item(14) = Format(WartoscProcentow, "### ##0.00").Trim
                Else
                    R.Item(13) = "jw."
                    R.Item(14) = "jw."

                End If
                ' LP and NrWiersza change only for rows actually added, so dropped absences do not
                ' affect the "jw." logic or the one-off carry-over.
                LP = MiesPlaca
                dtReturn.Rows.Add(R)
                NrWiersza += 1

            End If
        Next

        Return dtReturn

    End Function

End Class
