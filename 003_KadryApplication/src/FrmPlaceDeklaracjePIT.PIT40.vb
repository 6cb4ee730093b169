' Builds the field tables of tax declarations for one employee and one year. Each Generate
' function fills a Hashtable keyed by "P" plus a form field number, and the numbering comes from
' DeklaracjaWersja. Generate40 sums yearly payroll and contract amounts through GetKwota,
' GetKwotaUZ and UZObliczoneGet, and splits out contract income that already has its own computed
' tax. It then writes per-source rows, totals, tax from the scale in the financial constants, and
' the balance against advances. Generate2 writes identity and address fields in running order, and
' GenerateIFT1R writes a short contract income block. Hashtable.Add throws on an existing key, so
' each field number may be written only once per call.
Imports Lanlerix.Common.Formating
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry.Logic.Kadry
Imports Lanlerix.Kadry.Logic.Place

Partial Public Class FrmPlaceDeklaracjePIT
   Inherits KadryApplication.Controls.BaseForm

   ''' <summary>
   ''' PIT-40
   ''' </summary>
   Private Function Generate40(ByRef Param As Hashtable, ByVal PracID As Long) As Boolean
      Dim Przychod As Decimal
      Dim Koszty As Decimal
      Dim Dochod As Decimal
      Dim Zaliczki As Decimal
      Dim Przychod50 As Decimal
      Dim Koszty50 As Decimal
      Dim ZUS As Decimal
      Dim SkladkaZdrowotna As Decimal
      Dim SkladkaZdrowotnaOdliczana As Decimal
      Dim UZPrzychod As Decimal
      Dim UZKosztyUzyskania As Decimal
      Dim UZZaliczki As Decimal
      Dim UZDochod As Decimal
      Dim UmowaZlecenieObliczone As Place.structUmowaZlecenieWynagrodzenie
      Dim UZDoOpodatkowania As Decimal
      Dim UZKoszty As Decimal
      Dim UZDoOpodatkowania3 As Decimal
      Dim UZPodatek As Decimal
      Dim UZDoOpodatkowania2New As Decimal
      Dim InformacjaOKosztach As Integer
      Dim NumerPunktu As Integer
      Dim NumerPunktuSuma As Integer
      Dim NumerPunktuNastepnego As Integer
      Dim NumerPunktuPodatku As Integer
      Dim StopienProg As Integer
      Dim DochodNaPlusie As Decimal
      Dim PodatekNalezny As Decimal

      ' The header block differs per layout: the person block offsets passed to FillPracownik and
      ' the field number of the PitRBool flag; layout 16 also writes NIP3Bool. A version not
      ' listed here writes no header, and later per-version numbers keep their default 0.
      Select Case DeklaracjaWersja
         Case 16
            Me.FillFirma(Param, enDeklaracjaTyp.PIT40, True)
            FillPracownik(Param, PracID, 19, 5, True, True)
            Param.Add("P34", NIP3Bool)
            Param.Add("P35", PitRBool)
         Case 17
            Me.FillFirma(Param, enDeklaracjaTyp.PIT40, True)
            FillPracownik(Param, PracID, 19, 5, False, True)
            Param.Add("P33", PitRBool)
         Case 19, 20
            Me.FillFirma(Param, enDeklaracjaTyp.PIT40, True)
            FillPracownik(Param, PracID, 9, 5, False, True)
            Param.Add("P23", PitRBool)
         Case 21
            Me.FillFirma(Param, enDeklaracjaTyp.PIT40, True)
            FillPracownik(Param, PracID, 9, 5, False, True)
            Param.Add("P27", PitRBool)
      End Select

      ' Amounts tagged PrzychodKoszty50 and Koszty50 are summed over months 1 to 12 of Rok and
      ' reported in their own row.
      Przychod50 = GetKwota(PracID, enSkladnikiTraktujJako.PrzychodKoszty50, Rok, 1, 12)
      Koszty50 = GetKwota(PracID, enSkladnikiTraktujJako.Koszty50, Rok, 1, 12)
      ' From 2013 on, Koszty50 is capped at half of the IPIT1_PK2 constant valid on 31 December of
      ' Rok; e.g. a constant of 80000 caps these costs at 40000, so 45000 becomes 40000.
      If Rok > 2012 Then
         Dim CurrentKwota As Decimal = Place.StalaFinansowaGet(enStaleFinansowe.IPIT1_PK2, DateSerial(Rok, 12, 31), True) / 2
         If CurrentKwota < Koszty50 Then
            Koszty50 = CurrentKwota
         End If
      End If

      Przychod = GetKwota(PracID, enSkladnikiTraktujJako.Przychod, Rok, 1, 12)
      Koszty = GetKwota(PracID, enSkladnikiTraktujJako.KosztyUzyskania, Rok, 1, 12)
      Zaliczki = GetKwota(PracID, enSkladnikiTraktujJako.Podatek, Rok, 1, 12)
      ZUS = GetKwota(PracID, enSkladnikiTraktujJako.ZusPracownika, Rok, 1, 12)
      SkladkaZdrowotna = GetKwota(PracID, enSkladnikiTraktujJako.SkladkaZdrowotna, Rok, 1, 12)
      SkladkaZdrowotnaOdliczana = GetKwota(PracID, enSkladnikiTraktujJako.SkladkaZdrowotnaOdliczana, Rok, 1, 12)
      UZPrzychod = GetKwotaUZ(PracID, enSkladnikiTraktujJako.Przychod, Rok, 1, 12, "")
      UZKosztyUzyskania = GetKwotaUZ(PracID, enSkladnikiTraktujJako.KosztyUzyskania, Rok, 1, 12, "")
      UZZaliczki = GetKwotaUZ(PracID, enSkladnikiTraktujJako.Podatek, Rok, 1, 12, "")
      UZDochod = UZPrzychod - UZKosztyUzyskania
      ' UZObliczoneGet returns contract amounts that carry their own computed tax; Brutto, Koszty
      ' and Podatek are kept so they can be moved out of the plain contract row into separate
      ' fields.
      UmowaZlecenieObliczone = Place.UZObliczoneGet(PracID, Rok, 1, 12, enUmowaZleceiaTyp.OdJuzOpodatkowana, enSkladnikiWedlugTypu.Wszystkie, SqlWhereBezPodatkuZryczaltowanego)
      UZDoOpodatkowania = UmowaZlecenieObliczone.Brutto
      UZKoszty = UmowaZlecenieObliczone.Koszty
      UZDoOpodatkowania3 = UZDoOpodatkowania - UZKoszty
      UZPodatek = UmowaZlecenieObliczone.Podatek

      ' Same query narrowed to entries with KWOTA_koszty=0; its Brutto is the zero-cost part of
      ' the computed contract income, reported on its own in layouts 20 and 21.
      UmowaZlecenieObliczone = Place.UZObliczoneGet(PracID, Rok, 1, 12, enUmowaZleceiaTyp.OdJuzOpodatkowana, enSkladnikiWedlugTypu.Wszystkie, SqlWhereBezPodatkuZryczaltowanego & " and KWOTA_koszty=0")
      UZDoOpodatkowania2New = UmowaZlecenieObliczone.Brutto

      ' Removes the computed part from the plain contract totals so it is not counted twice; the
      ' UZDochod expression reduces to subtracting UZDoOpodatkowania - UZKoszty. E.g. revenue
      ' 10000, costs 2000, computed brutto 3000 with costs 600 leaves 7000, 1400 and income 5600.
      UZPrzychod = UZPrzychod - UZDoOpodatkowania
      UZKosztyUzyskania = UZKosztyUzyskania - UZKoszty
      UZDochod = UZDochod - ((UZDoOpodatkowania2New + (UZDoOpodatkowania - UZDoOpodatkowania2New)) - UZKoszty)
      UZZaliczki = UZZaliczki - UZPodatek

      ' Contract ZUS and health contributions are added to the employment ones, so later
      ' deductions work on combined figures.
      ZUS = ZUS + GetKwotaUZ(PracID, enSkladnikiTraktujJako.ZusPracownika, Rok, 1, 12, "")
      SkladkaZdrowotna = SkladkaZdrowotna + GetKwotaUZ(PracID, enSkladnikiTraktujJako.SkladkaZdrowotna, Rok, 1, 12, "")
      SkladkaZdrowotnaOdliczana = SkladkaZdrowotnaOdliczana + GetKwotaUZ(PracID, enSkladnikiTraktujJako.SkladkaZdrowotnaOdliczana, Rok, 1, 12, "")

      ' Przychod50 leaves the plain revenue field but is added back in Dochod, so Dochod is the
      ' original revenue less both kinds of cost; e.g. revenue 60000 with 20000 in the 50% part,
      ' costs 3000 and Koszty50 10000 give Przychod 40000 and Dochod 47000.
      Przychod = Przychod - Przychod50
      Dochod = Przychod - Koszty + Przychod50 - Koszty50

      ' With no plain revenue left, plain costs are reported as zero; Dochod is already computed
      ' and still reflects them.
      If Przychod = 0 Then
         Koszty = 0
      End If

      ' A nonzero InfOKosztach from the form is used as is; otherwise the code is derived: 5 when
      ' every employment amount is zero, 3 when the KosztyUzyskania component has Typ 1 at DataOd
      ' or at DataDo, else 1.
      InformacjaOKosztach = Me.InfOKosztach
      If InformacjaOKosztach = 0 Then
         If Przychod = 0 And Koszty = 0 And Zaliczki = 0 And Przychod50 = 0 And Koszty50 = 0 Then
            InformacjaOKosztach = 5
         Else
            Dim p As Place.structPlacePracownikaSkladnik
            p = Place.SkladnikPracGet(PracID, enSkladnikiTraktujJako.KosztyUzyskania, -1, DataOd, 0)
            If p.Typ = 1 Or Place.SkladnikPracGet(PracID, enSkladnikiTraktujJako.KosztyUzyskania, -1, DataDo, 0).Typ = 1 Then
               InformacjaOKosztach = 3
            Else
               InformacjaOKosztach = 1
            End If
         End If
      End If
      Select Case DeklaracjaWersja
         Case 16
            NumerPunktu = 36
         Case 17
            NumerPunktu = 34
         Case 19, 20
            NumerPunktu = 24
         Case 21
            NumerPunktu = 28
      End Select
      ' After the cost code field, the next six numbers hold the employment row; e.g. layout 21
      ' puts the code at P28 and the row at P29 to P34.
      Param.Add("P" & NumerPunktu, InformacjaOKosztach)
      NumerPunktu = NumerPunktu + 1
      ' The user decides whether a negative income stays; the choice also carries into the totals
      ' below, which are built from Dochod and UZDochod.
      If Dochod < 0 Then
         Dim KomOdp As MsgBoxResult
         KomOdp = MsgBox("Dochód jest mniejszy od zera." & vbCrLf & "Pozostawić ujemną kwotę (TAK) czy też wpisać 0 (NIE)", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Ujemny dochód")
         If KomOdp = MsgBoxResult.No Then
            Dochod = 0
         End If
      End If
      If UZDochod < 0 Then
         Dim KomOdp As MsgBoxResult
         KomOdp = MsgBox("Dochód (z tytułu umów) jest mniejszy od zera." & vbCrLf & "Pozostawić ujemną kwotę (TAK) czy też wpisać 0 (NIE)", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Ujemny dochód")
         If KomOdp = MsgBoxResult.No Then
            UZDochod = 0
         End If
      End If
      Param.Add("P" & NumerPunktu, Przychod)
      Param.Add("P" & NumerPunktu + 1, Koszty)
      Param.Add("P" & NumerPunktu + 2, Dochod)
      Param.Add("P" & NumerPunktu + 3, Zaliczki)
      Param.Add("P" & NumerPunktu + 4, Przychod50)
      Param.Add("P" & NumerPunktu + 5, Koszty50)

      ' The contract row starts 15 numbers after the first employment field; e.g. layout 16 gives
      ' P52.
      NumerPunktuSuma = NumerPunktu + 15

      ' Layouts 20 and 21 add five fields for the computed contract income, and 19 adds one field
      ' fixed at 0; in both cases the base then moves up by one, so the totals block shifts with
      ' the longer section.
      Select Case DeklaracjaWersja
         Case 20, 21
            Param.Add("P" & NumerPunktuSuma, UZPrzychod)
            Param.Add("P" & NumerPunktuSuma + 1, UZKosztyUzyskania)
            Param.Add("P" & NumerPunktuSuma + 2, UZDochod)
            Param.Add("P" & NumerPunktuSuma + 3, UZZaliczki)
            Param.Add("P" & NumerPunktuSuma + 4, UZDoOpodatkowania2New)
            ' Equals UZDoOpodatkowania - UZKoszty, the income from the computed contracts.
            Param.Add("P" & NumerPunktuSuma + 5, (UZDoOpodatkowania2New + (UZDoOpodatkowania - UZDoOpodatkowania2New)) - UZKoszty)
            ' Tax of computed contracts is rounded by Zaokr, then made a whole number by
            ' Convert.ToInt32, which rounds halves to the even integer; the totals reuse the same
            ' value.
            Param.Add("P" & NumerPunktuSuma + 6, Convert.ToInt32(Zaokr(UZPodatek, 0.01)))
            Param.Add("P" & NumerPunktuSuma + 7, UZDoOpodatkowania - UZDoOpodatkowania2New)
            Param.Add("P" & NumerPunktuSuma + 8, UZKoszty)

            NumerPunktuSuma = NumerPunktuSuma + 1     ' <- to nie jest omyłka, tych pozycji jest o 1 więcej
         Case 19
            Param.Add("P" & NumerPunktuSuma, UZPrzychod)
            Param.Add("P" & NumerPunktuSuma + 1, UZKosztyUzyskania)
            Param.Add("P" & NumerPunktuSuma + 2, UZDochod)
            Param.Add("P" & NumerPunktuSuma + 3, UZZaliczki)
            Param.Add("P" & NumerPunktuSuma + 4, 0)
            NumerPunktuSuma = NumerPunktuSuma + 1     ' <- to nie jest omyłka, tych pozycji jest o 1 więcej
         Case Else
            Param.Add("P" & NumerPunktuSuma, UZPrzychod)
            Param.Add("P" & NumerPunktuSuma + 1, UZKosztyUzyskania)
            Param.Add("P" & NumerPunktuSuma + 2, UZDochod)
            Param.Add("P" & NumerPunktuSuma + 3, UZZaliczki)
      End Select

      ' Totals put back every part split off above, so total revenue is the original employment
      ' revenue plus the original contract revenue, and income likewise includes the computed
      ' contract income.
      Przychod = Przychod + (UZPrzychod + Przychod50 + UZDoOpodatkowania)
      Koszty = Koszty + (UZKosztyUzyskania + Koszty50 + UZKoszty)
      Dochod = Dochod + (UZDochod + (UZDoOpodatkowania - UZKoszty))
      Zaliczki = Zaliczki + (UZZaliczki + Convert.ToInt32(Zaokr(UZPodatek, 0.01)))

      ' Totals start 12 numbers after the contract base; e.g. layout 21 gives 44+1+12, so P57 to
      ' P60, with P61 left for the ZUS field and PIT1140_spec(2) at P62.
      NumerPunktuNastepnego = NumerPunktuSuma + 12
      Dim P165 As New Place
      Param.Add("P" & NumerPunktuNastepnego + 0, Przychod)
      Param.Add("P" & NumerPunktuNastepnego + 1, Koszty)
      Param.Add("P" & NumerPunktuNastepnego + 2, Dochod)
      Param.Add("P" & NumerPunktuNastepnego + 3, Zaliczki)
      Param.Add("P" & NumerPunktuNastepnego + 5, P165.PIT1140_spec(2, PracID, Rok, 1, 12))

      ' Deducted ZUS is clamped to the range 0 to total income, so it cannot push the tax base
      ' below zero.
      If ZUS > Dochod Then
         ZUS = Dochod
      End If
      If ZUS < 0 Then
         ZUS = 0
      End If

      Select Case DeklaracjaWersja
         Case 16
            NumerPunktu = 68
         Case 17
            NumerPunktu = 66
         Case 19, 20
            NumerPunktu = 57
         Case 21
            NumerPunktu = 61
      End Select

      Param.Add("P" & NumerPunktu, ZUS)
      ' The tax base is read back from the total income field just stored, less ZUS, rounded by
      ' Zaokr with step 1 and floored at zero.
      DochodNaPlusie = Zaokr(Param("P" & NumerPunktuNastepnego + 2) - ZUS, 1)
      If DochodNaPlusie < 0 Then
         DochodNaPlusie = 0
      End If

      Dim PitRate As Decimal
      Dim PitMatrix(4, 1) As Decimal '0-prog, 1-procent
      Dim PitArray(4) As Decimal
      Dim KwotaZmniejszajaca As Decimal
      Dim B As Date
      B = DateSerial(Rok, 12, 1)
      ' Five rows of thresholds (column 0) and rates (column 1) are read as valid on 1 December of
      ' Rok.
      PitMatrix(0, 0) = P165.StalaFinansowaGet(enStaleFinansowe.IPIT1_PK1, B, True)
      PitMatrix(1, 0) = P165.StalaFinansowaGet(enStaleFinansowe.IPIT1_PK2, B, True)
      PitMatrix(2, 0) = P165.StalaFinansowaGet(enStaleFinansowe.IPIT1_PK3, B, True)
      PitMatrix(3, 0) = P165.StalaFinansowaGet(enStaleFinansowe.IPIT1_PK4, B, True)
      PitMatrix(4, 0) = P165.StalaFinansowaGet(enStaleFinansowe.IPIT1_PK5, B, True)
      PitMatrix(0, 1) = P165.StalaFinansowaGet(enStaleFinansowe.IPIT1_PS1, B, True) 'Stawka IPIT1_PS1
      PitMatrix(1, 1) = P165.StalaFinansowaGet(enStaleFinansowe.IPIT1_PS2, B, True) 'Stawka IPIT1_PS2
      PitMatrix(2, 1) = P165.StalaFinansowaGet(enStaleFinansowe.IPIT1_PS3, B, True) 'Stawka IPIT1_PS3
      PitMatrix(3, 1) = P165.StalaFinansowaGet(enStaleFinansowe.IPIT1_PS4, B, True) 'Stawka IPIT1_PS4
      PitMatrix(4, 1) = P165.StalaFinansowaGet(enStaleFinansowe.IPIT1_PS5, B, True) 'Stawka IPIT1_PS5

      ' PitArray(i) holds the tax accumulated up to threshold row i; row 1 multiplies PK2 by the
      ' first rate, measuring the first band from zero. E.g. thresholds 0, 10000, 20000 with rates
      ' 0.1 and 0.2 give 0, 1000, 3000.
      PitArray(0) = 0
      'Obliczenie składników
      PitArray(1) = Zaokr((PitMatrix(1, 0) * PitMatrix(0, 1)), 0.01)
      For i = 2 To 4
         PitArray(i) = Zaokr((PitMatrix(i, 0) - PitMatrix(i - 1, 0)) * PitMatrix(i - 1, 1), 0.01)
         PitArray(i) = PitArray(i) + PitArray(i - 1)
      Next
      Dim Mat As New Lanlerix.Common.Matematics
      'Obliczenie kwoty podatku
      Mat.FindProg(PitMatrix, DochodNaPlusie, StopienProg)
      StopienProg = StopienProg + 1
      PitRate = (DochodNaPlusie - PitMatrix(StopienProg - 1, 0)) * PitMatrix(StopienProg - 1, 1) + PitArray(StopienProg - 1)
      'Pomniejszenie kwoty podatku
      KwotaZmniejszajaca = P165.StalaFinansowaGet(enStaleFinansowe.KwotaZmniejszajacaPodatek, DateSerial(Rok, 12, 31), True)
      PitRate = PitRate - KwotaZmniejszajaca
      If PitRate < 0 Then
         PitRate = 0
      End If

      'Zaokraglenie podatku
      PitRate = Zaokr(PitRate, 0.01)

      '---- Sekcja I2 pomniejszy podatek ----
      Select Case DeklaracjaWersja
         ' Layout 16 places the tax block nine numbers after the totals; the other layouts use
         ' fixed numbers.
         Case 16
            NumerPunktuPodatku = NumerPunktuNastepnego + 9
         Case 17
            NumerPunktuPodatku = 71
         Case 19, 20
            NumerPunktuPodatku = 62
         Case 21
            NumerPunktuPodatku = 66
      End Select

      ' Field +2 is not written; the computed tax appears at +1 and again at +3.
      Param.Add("P" & NumerPunktuPodatku, DochodNaPlusie)
      Param.Add("P" & NumerPunktuPodatku + 1, PitRate)

      Param.Add("P" & NumerPunktuPodatku + 3, PitRate)
      Param.Add("P" & NumerPunktuPodatku + 4, SkladkaZdrowotnaOdliczana)
      Param.Add("P" & NumerPunktuPodatku + 5, P165.PIT1140_spec(3, PracID, Rok, 1, 12))
      ' Deductible health contribution is limited by the computed tax: field +6 takes the smaller
      ' of the two, and tax due is the remainder rounded by ZaokraglaniePodatku, or 0.
      If PitRate < SkladkaZdrowotnaOdliczana Then
         Param.Add("P" & NumerPunktuPodatku + 6, PitRate)
         PodatekNalezny = 0
      Else
         Param.Add("P" & NumerPunktuPodatku + 6, SkladkaZdrowotnaOdliczana)
         PodatekNalezny = Zaokr(PitRate - SkladkaZdrowotnaOdliczana, P165.ZaokraglaniePodatku())
      End If


      ' Tax due goes nine numbers after the tax block; only one of the next two fields is written,
      ' +1 when tax due exceeds Zaliczki, else +2, so equal amounts give 0 at +2.
      NumerPunktu = NumerPunktuPodatku + 9
      Param.Add("P" & NumerPunktu, PodatekNalezny)
      If PodatekNalezny > Zaliczki Then
         Param.Add("P" & NumerPunktu + 1, PodatekNalezny - Zaliczki)
      Else
         Param.Add("P" & NumerPunktu + 2, Zaliczki - PodatekNalezny)
      End If


      'Blok z Oświadczeniem
      Select Case DeklaracjaWersja
         ' Each layout has its own statement start and FillZera ranges, which must stay in step
         ' with the field numbers chosen above.
         Case 16
            FillOswiadczenie(Param, 85)
            FillZera(Param, 35, 84)
         Case 17
            FillOswiadczenie(Param, 83)
            FillZera(Param, 35, 82)
         Case 19, 20
            FillOswiadczenie(Param, 74)
            FillZera(Param, 34, 59)
            FillZera(Param, 62, 68)
            FillZera(Param, 71, 73)
         Case 21
            FillOswiadczenie(Param, 78)
            FillZera(Param, 38, 63)
            FillZera(Param, 66, 72)
            FillZera(Param, 75, 77)
      End Select
      Generate40 = True

   End Function
   ''' <summary>
   ''' Fills identity and address fields in running order: numer starts at 1 and advances after each
   ''' write. E.g. layout 3 writes the identifier at P1, surname P2, first name P3, birth date P4
   ''' and address P5 to P13; layout 2 puts NIP first, PESEL at P5 and address at P6 to P14; layout
   ''' 4 stops at P4. The company name is always P16.
   ''' </summary>
   Private Function Generate2(ByRef Param As Hashtable, ByVal PracID As Long) As Boolean
      Dim Firma As New Firma(False)
      Param.Add("P16", Firma.Nazwa)
      Dim Pracownik As New Kadry.cPracownik(PracID)
      ' Uses the correspondence address unless it is empty, then the residence address.
      Pracownik.SetAdres(Kadry.cPracownik.enAdresTyp.Korespondencyjny)
      If Pracownik.AdresIsPusty Then
         Pracownik.SetAdres(Kadry.cPracownik.enAdresTyp.Zamieszkania)
      End If
      Dim numer As Integer = 1
      Select Case DeklaracjaWersja
         Case 2
            Param.Add("P" & numer, Pracownik.NIP)
            numer = numer + 1
         Case 3
            If Not Pracownik.PESEL = "" Then
               Param.Add("P" & numer, Pracownik.PESEL)
               numer = numer + 1
            Else
               Param.Add("P" & numer, Pracownik.NIP)
               numer = numer + 1
            End If
         Case 4
            ' In layout 4, PESEL (or NIP when PESEL is empty) is used only when Field returns 0
            ' for identyfikatorpit; any other value selects NIP.
            If Pracownik.Field("identyfikatorpit", 0) = 0 Then
               If Not Pracownik.PESEL = "" Then
                  Param.Add("P" & numer, Pracownik.PESEL)
                  numer = numer + 1
               Else
                  Param.Add("P" & numer, Pracownik.NIP)
                  numer = numer + 1
               End If
            Else
               Param.Add("P" & numer, Pracownik.NIP)
               numer = numer + 1
            End If
      End Select
      Param.Add("P" & numer, Pracownik.Nazwisko)
      numer = numer + 1
      Param.Add("P" & numer, Pracownik.Imie)
      numer = numer + 1
      Param.Add("P" & numer, Pracownik.DataUrodzenia)
      numer = numer + 1
      Select Case DeklaracjaWersja
         Case 2
            Param.Add("P" & numer, Pracownik.PESEL)
            numer = numer + 1
         Case 3

         Case 4

      End Select
      Select Case DeklaracjaWersja
         Case 2, 3
            Param.Add("P" & numer, Pracownik.Wojewodztwo)
            numer = numer + 1
            Param.Add("P" & numer, Pracownik.Powiat)
            numer = numer + 1
            Param.Add("P" & numer, Pracownik.GminaDzielnica)
            numer = numer + 1
            Param.Add("P" & numer, Pracownik.Ulica)
            numer = numer + 1
            Param.Add("P" & numer, Pracownik.NumerDomu)
            numer = numer + 1
            Param.Add("P" & numer, Pracownik.NumerLokalu)
            numer = numer + 1
            Param.Add("P" & numer, Pracownik.Miasto)
            numer = numer + 1
            Param.Add("P" & numer, Pracownik.Kod)
            numer = numer + 1
            Param.Add("P" & numer, Pracownik.Poczta)
            numer = numer + 1
         Case 4

      End Select
      Generate2 = True


   End Function

   ''' <summary>
   ''' Fills a short declaration for contract income selected by SqlWhereNierezydent and counted by
   ''' source of revenue, at fixed field numbers P71 to P75.
   ''' </summary>
   Private Function GenerateIFT1R(ByRef Param As Hashtable, ByVal PracID As Long) As Boolean
      Dim UZDoOpodatkowania As Decimal
      Me.FillFirma(Param, enDeklaracjaTyp.IFT1R, True)
      FillPracownik(Param, PracID, 20, 6, True, False)

      Dim UZNaleznyPodatekV2003 As Decimal

      Dim UmowaZlecenie3 As Place = New Place

      Dim UmowaZlecenieObliczone As Place.structUmowaZlecenieWynagrodzenie
      ' Brutto and Podatek of the selected contracts for months 1 to 12 go to P71 and P73; P72
      ' gets the constant 20 and P74 an empty string.
      UmowaZlecenieObliczone = UmowaZlecenie3.UZObliczoneGet(PracID, Rok, 1, 12, enUmowaZleceiaTyp.OdZrodlaPrzychodu, enSkladnikiWedlugTypu.Wszystkie, SqlWhereNierezydent)
      UZDoOpodatkowania = UmowaZlecenieObliczone.Brutto
      UZNaleznyPodatekV2003 = UmowaZlecenieObliczone.Podatek
      Dim Kwota20Procent As Decimal
      Kwota20Procent = 20

      Dim NumerPunktu As Integer
      NumerPunktu = 71
      Param.Add("P" & NumerPunktu, UZDoOpodatkowania)
      Param.Add("P" & NumerPunktu + 1, Kwota20Procent)
      Param.Add("P" & NumerPunktu + 2, UZNaleznyPodatekV2003)
      Param.Add("P" & 74, "")
      Param.Add("P" & 75, DataPrzekazaniaZaliczki)
      ' The statement block starts at P76, and FillZera is given P34 to P70, the range before the
      ' amounts.
      FillOswiadczenie(Param, 76)
      FillZera(Param, 34, 70)

      Return True
   End Function


End Class
