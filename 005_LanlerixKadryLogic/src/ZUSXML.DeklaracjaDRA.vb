' Writes the monthly ZUS DRA declaration and the per-employee RSA report as XML through the shared
' Writer, using the period fields privRok and privMies and the class's calculation helpers.
' Fill_DRA fills one reusable array of amounts in three passes, writing each pass into its XML
' section before the array is cleared for the next. A running contribution total carries across
' the passes so that section VI can show the balance against paid benefits. GetPodst_1211_40
' supplies extra pension, disability and health amounts that Fill_DRA places into its first pass.
' Fill_RSA hands each selected employee to Fill_RSA_Prac while it advances a status-bar progress
' value. Both writers start with WriteDokument and end with a final WriteEndElement after section
' XI, so sections must be written between them and in order.
Imports System.Xml
Imports System.Windows.Forms
Imports Lanlerix.Common

Partial Public Class ZUSXML
    Inherits BaseLogic

    Private Sub Fill_DRA()

#Region "SQL QUERY"
        ' Written as section III p1; it is the number of rows left after de-duplicating the IDs
        ' collected below.
        Dim miIloscPracownikow As Long = 0
        Dim miFEP, miFEPIloscPracownikow As Integer
        Dim i As Long
        Dim kadr As Kadry

        ' The temporary table collects employee IDs from two sources for the first day of the
        ' period: computed payroll and computed contracts. Both INSERT texts must be SELECTs that
        ' return a single id column.
        Dim tmpSQl As String = "CREATE TABLE #MyTempTable (id INT)" & vbCrLf
        tmpSQl += "INSERT INTO #MyTempTable " & PL.ObliczonePlaceSQlPrac(DateSerial(privRok, privMies, 1)) & vbCrLf
        tmpSQl += "INSERT INTO #MyTempTable " & PL.ObliczoneUZSQlPrac(DateSerial(privRok, privMies, 1), True) & vbCrLf
        ' DISTINCT makes a person who appears in both payroll and contracts count once. For
        ' example, ids 5, 7 from payroll and 7, 9 from contracts give 3 rows.
        tmpSQl += "SELECT etat,etat1 FROM pracownicy WHERE ID IN (SELECT DISTINCT id FROM #MyTempTable)"

        Dim DT As DataTable = ADONET.GetQuery(ConnectionString, tmpSQl, False, "ADO.NET")
        ' tylko operacje na tym datatable i bez zrzucania do pliku

        miIloscPracownikow = DT.Rows.Count
#End Region



        ' The stored rate is a fraction and the form expects a percent, so 0.0167 becomes 1.67 in
        ' section III p3.
        Dim ZA_1201_121_40_models As Decimal = PL.StalaFinansowaGet(Place.enStaleFinansowe.ubezpieczenie_wypadkowe_procent, DateSerial(privRok, privMies, 1), True) * 100
        Dim DraInfo As Place.structUmowaZlecenieWynagrodzenie
        ' Contract amounts for all employees in the period. Each base below adds its share from
        ' this structure to the payroll amount from GetObliczonaKwota.
        DraInfo = PL.UZObliczoneGet(-1, privRok, privMies, 0, Place.enUmowaZleceiaTyp.Wszystkie, Place.enSkladnikiWedlugTypu.ZUS, "")

        ' Slots 1 to 10 are used and slot 0 never is. In each pass, slots 1 to 5 feed the first
        ' column and slots 6 to 10 feed the second, and slot k pairs with slot k+5 in the row
        ' totals.
        Dim Podstawy_1200_40(0 To 10) As Decimal
        Dim PodstawaEmerytalna_1211_40 As Decimal = 0
        Dim PodstawaRentowa_1211_40 As Decimal = 0
        Dim PodstawaZdrowotna_1211_40 As Decimal = 0

        ' 1201 zdrowotne oblicza sie w sposob normalny
        GetPodst_1211_40(PodstawaEmerytalna_1211_40, PodstawaRentowa_1211_40, PodstawaZdrowotna_1211_40)

        Podstawy_1200_40(1) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklEmerytUB, Place.enTObliczOkres.enWszystkie, 0, 0) + PL.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklEmerytUB, DraInfo)
        Podstawy_1200_40(2) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklEmerytPL, Place.enTObliczOkres.enWszystkie, 0, 0) + PL.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklEmerytPL, DraInfo)
        ' Slots 3 and 8 take the amounts summed by GetPodst_1211_40, which must therefore run
        ' before this line.
        Podstawy_1200_40(3) = PodstawaEmerytalna_1211_40
        Podstawy_1200_40(4) = (GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklEmerytEmerPomEmeryt, Place.enTObliczOkres.enWszystkie, 0, 0))

        ' Slots 5 and 10 stay zero but are still added into the sums, so a nonzero value placed
        ' here would change p1, p2, p3, p16, p17 and p18.
        Podstawy_1200_40(5) = 0

        Podstawy_1200_40(6) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklRentUB, Place.enTObliczOkres.enWszystkie, 0, 0) + PL.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklRentUB, DraInfo)

        Podstawy_1200_40(7) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklRentPL, Place.enTObliczOkres.enWszystkie, 0, 0) + PL.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklRentPL, DraInfo)
        Podstawy_1200_40(8) = PodstawaRentowa_1211_40

        Podstawy_1200_40(9) = (GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusutracRezrOpDod, Place.enTObliczOkres.enWszystkie, 0, 0))
        Podstawy_1200_40(10) = 0

        ' Running total of contributions for the insured and payer parts of pension and
        ' disability. The second pass adds more to it, and section VI compares it with the
        ' benefits.
        Dim miSumaEmeryRent As Decimal = Podstawy_1200_40(1) + Podstawy_1200_40(6) + Podstawy_1200_40(2) + Podstawy_1200_40(7)


#Region "Część III"


        ' Opens the document element that the WriteEndElement at the end of the method closes.
        WriteDokument("ZUSDRA")

        Writer.WriteStartElement("I")
        '1 - numer części dokumentu 
        Writer.WriteElementString("p1", "3")
        Writer.WriteStartElement("p2")
        Writer.WriteElementString("p1", Identyfikator)
        WriteData_yyyMM("p2", DateSerial(privRok, privMies, 1))
        Writer.WriteEndElement()
        Writer.WriteEndElement()
        '


        FillB_DaneIdentPlatnika("II")

        ' miIloscPracownikow is a Long and is turned into text implicitly when passed here.
        Writer.WriteStartElement("III")
        '1. Liczba ubezpieczonych
        Writer.WriteElementString("p1", miIloscPracownikow)
        '2. Z tego liczba ubezpieczonych, dla których płatnik nie odprowadził zaliczek na podatek
        Writer.WriteElementString("p2", "0")

        Writer.WriteElementString("p3", FNum2(ZA_1201_121_40_models))
        Writer.WriteEndElement()
        '+++++++++++++++++

        Writer.WriteStartElement("IV")

        ' p1 to p3 are the column totals (slots 1–5, slots 6–10, and both). p4 to p18 then give
        ' each row as left value, right value and their sum.
        Writer.WriteElementString("p1", FNum2(Podstawy_1200_40(1) + Podstawy_1200_40(2) + Podstawy_1200_40(3) + Podstawy_1200_40(4) + Podstawy_1200_40(5)))
        Writer.WriteElementString("p2", FNum2(Podstawy_1200_40(6) + Podstawy_1200_40(7) + Podstawy_1200_40(8) + Podstawy_1200_40(9) + Podstawy_1200_40(10)))
        Writer.WriteElementString("p3", FNum2(Podstawy_1200_40(1) + Podstawy_1200_40(2) + Podstawy_1200_40(3) + Podstawy_1200_40(4) + Podstawy_1200_40(5) + Podstawy_1200_40(6) + Podstawy_1200_40(7) + Podstawy_1200_40(8) + Podstawy_1200_40(9) + Podstawy_1200_40(10)))

        Writer.WriteElementString("p4", FNum2(Podstawy_1200_40(1)))
        Writer.WriteElementString("p5", FNum2(Podstawy_1200_40(6)))
        Writer.WriteElementString("p6", FNum2(Podstawy_1200_40(1) + Podstawy_1200_40(6)))
        Writer.WriteElementString("p7", FNum2(Podstawy_1200_40(2)))
        Writer.WriteElementString("p8", FNum2(Podstawy_1200_40(7)))
        Writer.WriteElementString("p9", FNum2(Podstawy_1200_40(2) + Podstawy_1200_40(7)))
        '' na razie  poniższe nie obowiazkowe
        ''---

        Writer.WriteElementString("p10", FNum2(Podstawy_1200_40(3)))
        Writer.WriteElementString("p11", FNum2(Podstawy_1200_40(8)))
        Writer.WriteElementString("p12", FNum2(Podstawy_1200_40(3) + Podstawy_1200_40(8)))
        Writer.WriteElementString("p13", FNum2(Podstawy_1200_40(4)))
        Writer.WriteElementString("p14", FNum2(Podstawy_1200_40(9)))
        Writer.WriteElementString("p15", FNum2(Podstawy_1200_40(4) + Podstawy_1200_40(9)))
        Writer.WriteElementString("p16", FNum2(Podstawy_1200_40(5)))
        Writer.WriteElementString("p17", FNum2(Podstawy_1200_40(10)))
        Writer.WriteElementString("p18", FNum2(Podstawy_1200_40(5) + Podstawy_1200_40(10)))
        '---


        For i = 1 To 10
            ' Clears every slot so that slots the next pass does not assign, such as 5 and 10, add
            ' zero instead of first-pass values.
            Podstawy_1200_40(i) = 0
        Next


        ' Second pass. Slots 1 to 4 hold sickness amounts (insured, payer, other, equalising) and
        ' slots 6 to 8 hold accident amounts.
        Podstawy_1200_40(1) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklChorobUB, Place.enTObliczOkres.enWszystkie, 0, 0) + PL.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklChorobUB, DraInfo)
        Podstawy_1200_40(2) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklChorobPL, Place.enTObliczOkres.enWszystkie, 0, 0) + PL.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklChorobPL, DraInfo)
        Podstawy_1200_40(3) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklChorobInneErpBezpieczWYCH_Syst_zapat_roz_wyoszcz, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(4) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklChorobWyrownUSP, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(6) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklWypUB, Place.enTObliczOkres.enWszystkie, 0, 0) + PL.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklWypUB, DraInfo)
        Podstawy_1200_40(7) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklWypPL, Place.enTObliczOkres.enWszystkie, 0, 0) + PL.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklWypPL, DraInfo)
        Podstawy_1200_40(8) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklWypInneErpBezpieczWYP_Syst_zapat_roz_Wyoszcz, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(9) = 0

        ' Adds only sickness-insured and both accident parts to the total, so the sickness payer
        ' slot 2 and slots 3, 4 and 8 are left out of p37.
        miSumaEmeryRent = miSumaEmeryRent + Podstawy_1200_40(1) + Podstawy_1200_40(6) + Podstawy_1200_40(7)

        ' p19 to p21 reuse the column and total layout of p1 to p3 for the second pass.
        Writer.WriteElementString("p19", FNum2(Podstawy_1200_40(1) + Podstawy_1200_40(2) + Podstawy_1200_40(3) + Podstawy_1200_40(4) + Podstawy_1200_40(5)))
        Writer.WriteElementString("p20", FNum2(Podstawy_1200_40(6) + Podstawy_1200_40(7) + Podstawy_1200_40(8) + Podstawy_1200_40(9) + Podstawy_1200_40(10)))
        Writer.WriteElementString("p21", FNum2(Podstawy_1200_40(1) + Podstawy_1200_40(2) + Podstawy_1200_40(3) + Podstawy_1200_40(4) + Podstawy_1200_40(5) + Podstawy_1200_40(6) + Podstawy_1200_40(7) + Podstawy_1200_40(8) + Podstawy_1200_40(9) + Podstawy_1200_40(10)))

        Writer.WriteElementString("p22", FNum2(Podstawy_1200_40(1)))
        Writer.WriteElementString("p23", FNum2(Podstawy_1200_40(6)))
        Writer.WriteElementString("p24", FNum2(Podstawy_1200_40(1) + Podstawy_1200_40(6)))
        Writer.WriteElementString("p25", FNum2(Podstawy_1200_40(2)))
        Writer.WriteElementString("p26", FNum2(Podstawy_1200_40(7)))
        Writer.WriteElementString("p27", FNum2(Podstawy_1200_40(2) + Podstawy_1200_40(7)))
        '' na razie  poniższe nie obowiazkowe
        ''---
        Writer.WriteElementString("p28", FNum2(Podstawy_1200_40(4)))
        ' p29 to p36 are always written as zero, apart from p30, which carries only slot 4.
        Writer.WriteElementString("p29", FNum2(0))
        Writer.WriteElementString("p30", FNum2(Podstawy_1200_40(4) + 0))
        Writer.WriteElementString("p31", FNum2(0))
        Writer.WriteElementString("p32", FNum2(0))
        Writer.WriteElementString("p33", FNum2(0))
        Writer.WriteElementString("p34", FNum2(0))
        Writer.WriteElementString("p35", FNum2(0))
        Writer.WriteElementString("p36", FNum2(0))
        '---
        Writer.WriteElementString("p37", FNum2(miSumaEmeryRent))
        ' Closes section IV, which was opened before the first pass and spans p1 to p37.
        Writer.WriteEndElement()

        '


        For i = 1 To 10
            Podstawy_1200_40(i) = 0
        Next

        ' Third pass. Slot 1 sums sickness and maternity-type benefits, slot 3 sums accident
        ' benefits, slot 4 sums family allowances and supplements, and slot 2 stays zero after the
        ' reset.
        Podstawy_1200_40(1) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(1) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekChorobowy, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(1) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekOpiekunczy, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(1) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.SwiadczenieRehabilitacyjne, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(1) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekChorobowyCiaza, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(1) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekWyrownawczy, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(1) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekOpiekunczyDziecko, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(1) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekRodzicielski, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(1) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekMacierzynskiDodatkowy, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(1) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekNaWarunkachMacierzynskiego, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(1) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekOjcowski, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(3) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekChorobowyWypadkowy, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(3) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.SwiadczenieRehabilitacyjneWypadkowe, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(4) = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekRodzinny, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(4) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.DodatekUrodzenieDziecka, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(4) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.DodatekOpiekaUrlopWychowawczy, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(4) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.DodatekSamotneWychowanie, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(4) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.DodatekWielodzietnosc, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(4) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.DodatekKsztalcenieNiepelnosprawnego, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(4) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.DodatekRokSzkolny, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(4) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.DodatekNaukaPozaMiejscem, Place.enTObliczOkres.enWszystkie, 0, 0)
        Podstawy_1200_40(4) += GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZasilekPielegnacyjny, Place.enTObliczOkres.enWszystkie, 0, 0)

        Dim SumaIVCsiwo As Decimal
        ' Total benefits, written as section V p5 and compared with the contribution total right
        ' after.
        SumaIVCsiwo = Podstawy_1200_40(1) + Podstawy_1200_40(2) + Podstawy_1200_40(3) + Podstawy_1200_40(4)
        Dim Rozniczka, RozniczkaMinus As Decimal
        ' At most one of the two values is nonzero. For example, benefits of 1500 against
        ' contributions of 1200 give Rozniczka 300 and RozniczkaMinus 0, and with the figures
        ' swapped they give 0 and 300.
        Rozniczka = IIf((SumaIVCsiwo - miSumaEmeryRent) > 0, SumaIVCsiwo - miSumaEmeryRent, 0)
        RozniczkaMinus = IIf((miSumaEmeryRent - SumaIVCsiwo) > 0, miSumaEmeryRent - SumaIVCsiwo, 0)

        Dim SklZdrowotne As Decimal = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklZdrow, Place.enTObliczOkres.enWszystkie, 0, 0) + PL.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklZdrow, DraInfo)
        Dim SklFP As Decimal = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklFP, Place.enTObliczOkres.enWszystkie, 0, 0) + PL.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklFP, DraInfo)
        Dim SklFGSP As Decimal = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.ZusSklFGSP, Place.enTObliczOkres.enWszystkie, 0, 0) + PL.UzObliczoneGetWartosc(Place.enSkladnikiTraktujJako.ZusSklFGSP, DraInfo)
        miFEP = 0
        ' The return value of this call is discarded. miFEP, passed as the last argument, is what
        ' section IX p1 writes as a whole number, while the next line takes the FEP amount with 0
        ' in that position.
        GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.SkladkaFEP, Place.enTObliczOkres.enWszystkie, 0, miFEP)
        Dim SklFEP As Decimal = GetObliczonaKwota(-1, Place.enSkladnikiTraktujJako.SkladkaFEP, Place.enTObliczOkres.enWszystkie, 0, 0)
        kadr = New Kadry()
        ' Number of positions for the period, taken from Kadry and written as section IX p2.
        miFEPIloscPracownikow = kadr.FEPIloscStanowisk(privRok, privMies)

        Writer.WriteStartElement("V")
        Writer.WriteElementString("p1", FNum2(Podstawy_1200_40(1)))
        Writer.WriteElementString("p2", FNum2(Podstawy_1200_40(2)))
        Writer.WriteElementString("p3", FNum2(Podstawy_1200_40(3)))
        Writer.WriteElementString("p4", FNum2(Podstawy_1200_40(4)))
        Writer.WriteElementString("p5", FNum2(SumaIVCsiwo))
        Writer.WriteEndElement()

        Writer.WriteStartElement("VI")
        Writer.WriteElementString("p1", FNum2(Rozniczka))
        Writer.WriteElementString("p2", FNum2(RozniczkaMinus))
        Writer.WriteEndElement()

        Writer.WriteStartElement("VII")
        Dim zaplacone As Decimal = 0

        ' The same health component is requested with -24 in place of -1 used elsewhere. The
        ' result is written as p1 and subtracted from the full health amount for p2.
        zaplacone = GetObliczonaKwota(-24, Place.enSkladnikiTraktujJako.ZusSklZdrow, Place.enTObliczOkres.enWszystkie, 0, 0)


        Writer.WriteElementString("p1", FNum2(zaplacone))

        ' If zaplacone is larger than SklZdrowotne, the difference written here is negative.
        Writer.WriteElementString("p2", FNum2(SklZdrowotne - zaplacone))
        Writer.WriteElementString("p3", FNum2(0))
        ' This value is the sum of rounded health amounts for code-1211 employees from
        ' GetPodst_1211_40, not a base amount.
        Writer.WriteElementString("p4", FNum2(PodstawaZdrowotna_1211_40))
        Writer.WriteElementString("p5", FNum2(SklZdrowotne))
        Writer.WriteElementString("p6", FNum2(0))
        Writer.WriteElementString("p7", FNum2(SklZdrowotne))
        Writer.WriteEndElement()

        Writer.WriteStartElement("VIII")
        Writer.WriteElementString("p1", FNum2(SklFP))
        Writer.WriteElementString("p2", FNum2(SklFGSP))
        Writer.WriteElementString("p3", FNum2(SklFP + SklFGSP))
        Writer.WriteEndElement()

        Writer.WriteStartElement("IX")
        Writer.WriteElementString("p1", FNum0(miFEP))
        Writer.WriteElementString("p2", FNum0(miFEPIloscPracownikow))
        Writer.WriteElementString("p3", FNum2(SklFEP))
        Writer.WriteEndElement()


#End Region

        FillB_DataWypelnienia("XI")

        ' Closes the document element opened by WriteDokument. Section XI must be written before
        ' this line.
        Writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Returns, through its ByRef arguments, summed contribution amounts rather than bases:
    ''' pension, disability and health for employees on code 1211, plus pension and disability on
    ''' maternity-type benefits for every employee. All three outputs are reset first, so any values
    ''' passed in are lost.
    ''' </summary>
    Public Sub GetPodst_1211_40(ByRef Emerytalna As Decimal, ByRef Rentowa As Decimal, ByRef Zdrowotna As Decimal)
        Emerytalna = 0
        Rentowa = 0
        Zdrowotna = 0
        Dim kadr As Kadry
        Dim DT As DataTable
        ' Rates and the fixed health base are read through the class's default indexer, once
        ' before the loop, and reused for every employee.
        Dim StawkaZdrowotna As Decimal = Me(Place.enStaleFinansowe.ubezpieczenie_zdrowotne_procent_2)
        kadr = New Kadry()
        DT = kadr.PracownicyNameFromGrup(-1)
        Dim StawkaEmerytalna As Decimal = Me(Place.enStaleFinansowe.ubezpieczenie_emerytalne_procent)
        Dim StawkaRentowa As Decimal = Me(Place.enStaleFinansowe.ubezpieczenie_rentowe_procent)
        Dim PodstawaDlaZdrowotnego As Decimal = Me(Place.enStaleFinansowe.podstawa_emerytalno_rentowa_dla_zdrowotnego)
        Dim Podstawa, PodstawaZdrowotna As Decimal
        Dim Pracownik As Kadry.cPracownik
        Dim PracID As Long

        ' Each product is rounded to 0.01 before it is added, so each total is a sum of
        ' per-employee rounded amounts. For example, a base of 1000.00 at a rate of 0.0976 adds
        ' 97.60.
        For Each row As DataRow In DT.Rows
            PracID = CLng(row("id"))
            Pracownik = New Kadry.cPracownik(PracID)
            PodstawaZdrowotna = 0
            Podstawa = 0
            ' Only code 1211 adds here. Its health amount uses the fixed base for every such
            ' employee, and its pension and disability amounts use that employee's computed base
            ' for the month.
            Select Case Pracownik.KodUbezpieczenia4
                Case "1211"
                    PodstawaZdrowotna = PodstawaDlaZdrowotnego
                    Podstawa = PlaceLogic.GetObliczonaKwotaExt(PracID, Place.enSkladnikiTraktujJako.PodstawaEmeryRentUrlopuWychowKod1211, privRok, privMies, privMies, Place.enSkladnikiWedlugTypu.Obliczenia, Place.enOkresTyp.Place, True, 0, "")
                    ' Health is added only when the employee has a positive pension base. Pension
                    ' and disability are added anyway and add zero when the base is zero.
                    If Podstawa > 0 Then
                        Zdrowotna += Formating.Zaokr(PodstawaZdrowotna * StawkaZdrowotna, 0.01D)
                    End If
                    Emerytalna += Formating.Zaokr(Podstawa * StawkaEmerytalna, 0.01D)
                    Rentowa += Formating.Zaokr(Podstawa * StawkaRentowa, 0.01D)
            End Select

            ' This block runs for every employee whatever the insurance code. It reuses Podstawa
            ' for the sum of maternity, parental, extra maternity, maternity-equivalent and
            ' paternity benefits, so a code-1211 employee on such a benefit can add to the totals
            ' twice.
            Podstawa = GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasilekMacierzynski, Place.enTObliczOkres.enWszystkie, 0, 0) _
                + GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasilekRodzicielski, Place.enTObliczOkres.enWszystkie, 0, 0) _
                + GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasilekMacierzynskiDodatkowy, Place.enTObliczOkres.enWszystkie, 0, 0) _
                + GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasilekNaWarunkachMacierzynskiego, Place.enTObliczOkres.enWszystkie, 0, 0) _
                + GetObliczonaKwota(PracID, Place.enSkladnikiTraktujJako.ZasilekOjcowski, Place.enTObliczOkres.enWszystkie, 0, 0)
            If Podstawa > 0 Then
                Emerytalna += Formating.Zaokr(Podstawa * StawkaEmerytalna, 0.01D)
                Rentowa += Formating.Zaokr(Podstawa * StawkaRentowa, 0.01D)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the RSA document with one block per employee selected by _PracIDSql. It returns False
    ''' if any employee's block failed, but it still writes the remaining employees.
    ''' </summary>
    Private Function Fill_RSA() As Boolean
        Dim wynik As Boolean = True

        WriteDokument("ZUSRSA")
        Writer.WriteStartElement("I")
        Writer.WriteStartElement("p1")
        Writer.WriteElementString("p1", Identyfikator)
        WriteData_yyyMM("p2", DateSerial(privRok, privMies, 1))
        Writer.WriteEndElement()
        Writer.WriteEndElement()

        FillB_DaneIdentPlatnika("II")

        ' _PracIDSql is placed after IN as text; the constructor keeps it wrapped in parentheses,
        ' so it holds a comma-separated ID list or a subquery.
        Dim tmpDT As DataTable = ADONET.GetQuery(ConnectionString, "SELECT ID FROM pracownicy WHERE ID IN " & _PracIDSql, False, "ADO.NET")

        ' Each employee advances the progress value by an equal share of 100. For example, 4
        ' employees give 25 each, and the status reaches 100 after the last one.
        MessageStep = 100 / tmpDT.Rows.Count

        For Each row As DataRow In tmpDT.Rows
            ' A failure only clears wynik, and the loop continues so that every selected employee
            ' is attempted.
            If Fill_RSA_Prac(CLng(row("id"))) = False Then wynik = False
            MessageZaawansowanie += MessageStep
            Message.ShowStatus(CInt(MessageZaawansowanie))

        Next

        FillB_DataWypelnienia("XI")

        ' Closes the document element opened by WriteDokument("ZUSRSA"), after section XI.
        Writer.WriteEndElement()

        Return wynik
    End Function
End Class
