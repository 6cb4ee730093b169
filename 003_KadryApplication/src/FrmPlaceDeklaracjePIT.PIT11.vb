' Builds the field set for two tax declaration printouts for one employee by adding numbered "P"
' keys to a Hashtable. Generate11 collects amounts through GetKwota, GetKwotaUZ and
' Place.UZObliczoneGet, and derives differences and totals from them. It asks the user about
' negative results, then writes the values to field numbers chosen by DeklaracjaWersja. Generate8C
' copies three amount/tax pairs from Place.GetPITC. Both read the form's DataOd, and both call
' FillFirma and FillPracownik before their own fields and FillZera and FillOswiadczenie after
' them.
Imports KadryWydruki
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry.Logic.Place
Imports Lanlerix.Common
Imports KadryApplication.Controls
Imports System.Data.SqlClient
Imports KadryApplication.UITools
Imports Lanlerix.Kadry.Common

Partial Public Class FrmPlaceDeklaracjePIT
    Inherits BaseForm

    ''' <summary>
    ''' Always returns True: the result is set once at the start and never changed, so any failure
    ''' surfaces as an exception instead. Param is filled in place.
    ''' </summary>
    Private Function Generate11(ByRef Param As Hashtable, ByVal PracID As Long) As Boolean
        Generate11 = True

        ' Hashtable.Add throws on an existing key, so no field number may be added twice across
        ' FillFirma, FillPracownik and the additions below.
        FillFirma(Param, enDeklaracjaTyp.PIT11, True)

        ' A DeklaracjaWersja outside 18 to 22 matches no case here or in the later Select, so no
        ' employee or amount fields are written and the function still returns True.
        Select Case DeklaracjaWersja
            Case 18
                FillPracownik(Param, PracID, 19, 5, True, False)
            Case 19
                FillPracownik(Param, PracID, 20, 5, False, True)
            Case 20, 21, 22
                FillPracownik(Param, PracID, 10, 5, False, True)
        End Select

        Dim Przychod, KosztyOgolem, Dochod, Podatek As Decimal
        Dim PrzychodUZ, KosztyUZ, DochodUZ, PodatekUZ As Decimal
        Dim PrzychodAut, KosztyAut, DochodAut, PodatekAut, PrzychodAutBezKosztow As Decimal
        Dim PrzychodUZ_A, KosztyUZ_A, DochodUZ_A, PodatekUZ_A As Decimal
        Dim PrzychodUZ_B, KosztyUZ_B, DochodUZ_B, PodatekUZ_B As Decimal

        Dim DokRok As Integer
        Dim DokOdMiesiac, DokDoMiesiac As Integer

        Dim Place As New Place

        ' Only DataOd supplies the year; DataDo contributes just its month. For example, DataOd in
        ' month 3 and DataDo in month 11 pass 3 and 11 as the month bounds of DataOd's year.
        DokRok = DataOd.Year
        DokOdMiesiac = DataOd.Month
        DokDoMiesiac = DataDo.Month
        Przychod = GetKwota(PracID, 29, DokRok, DokOdMiesiac, DokDoMiesiac)
        KosztyOgolem = GetKwota(PracID, 43, DokRok, DokOdMiesiac, DokDoMiesiac)
        Podatek = GetKwota(PracID, 39, DokRok, DokOdMiesiac, DokDoMiesiac)
        Dim ZwolnieniaNaZasadachOgolnych As Decimal = GetKwota(PracID, 77, DokRok, DokOdMiesiac, DokDoMiesiac)
        Dim ZwolnieniaNaZasadachWgTabeli As Decimal
        Dim EmeryturyRentyZFunduszuSwiadczenZaOsobyZwolniona As Decimal = GetKwota(PracID, 62, DokRok, DokOdMiesiac, DokDoMiesiac)
        Dim EmeryturyRentyZFunduszuSwiadczenPorownawczych As Decimal = GetKwota(PracID, 154, DokRok, DokOdMiesiac, DokDoMiesiac)

        PrzychodUZ = GetKwotaUZ(PracID, 29, DokRok, DokOdMiesiac, DokDoMiesiac, SqlWhereBezPodatkuZryczaltowanego)
        KosztyUZ = GetKwotaUZ(PracID, 43, DokRok, DokOdMiesiac, DokDoMiesiac, SqlWhereBezPodatkuZryczaltowanego)
        PodatekUZ = GetKwotaUZ(PracID, 39, DokRok, DokOdMiesiac, DokDoMiesiac, SqlWhereBezPodatkuZryczaltowanego)
        ZwolnieniaNaZasadachWgTabeli = GetKwotaUZ(PracID, 77, DokRok, DokOdMiesiac, DokDoMiesiac, SqlWhereBezPodatkuZryczaltowanego)
        Dim EmeryturyRentyZFunduszuSwiadczenZaOsobyZwolnionaUZ As Decimal = GetKwotaUZ(PracID, 62, DokRok, DokOdMiesiac, DokDoMiesiac, SqlWhereBezPodatkuZryczaltowanego)
        Dim EmeryturyRentyZFunduszuSwiadczenPorownawczychUZ As Decimal = GetKwotaUZ(PracID, 154, DokRok, DokOdMiesiac, DokDoMiesiac, SqlWhereBezPodatkuZryczaltowanego)
        ' Tmp is reused for each contract group; every income figure is Brutto minus Koszty of the
        ' same call.
        Dim Tmp As structUmowaZlecenieWynagrodzenie = Place.UZObliczoneGet(PracID, DokRok, DokOdMiesiac, DokDoMiesiac, enUmowaZleceiaTyp.UmowaONaDzieloIPrzeniesieniemPrawAutorskich, enSkladnikiWedlugTypu.TypZrodlowy, SqlWhereBezPodatkuZryczaltowanego)
        PrzychodAut = Tmp.Brutto
        KosztyAut = Tmp.Koszty
        DochodAut = PrzychodAut - KosztyAut
        PodatekAut = Tmp.Podatek

        ' Narrows the same contract group with an extra SQL condition, keeping only rows with
        ' podatek_zryczaltowany_typ=0 and KWOTA_koszty=0; only Brutto is kept.
        Tmp = Place.UZObliczoneGet(PracID, DokRok, DokOdMiesiac, DokDoMiesiac, enUmowaZleceiaTyp.UmowaONaDzieloIPrzeniesieniemPrawAutorskich, enSkladnikiWedlugTypu.TypZrodlowy, " and podatek_zryczaltowany_typ=0 and KWOTA_koszty=0")
        PrzychodAutBezKosztow = Tmp.Brutto

        Dim LekarzStazysta, LekarzStazystaKoszty As Decimal

        LekarzStazysta = GetKwota(PracID, 196, DokRok, DokOdMiesiac, DokDoMiesiac)
        LekarzStazystaKoszty = GetKwota(PracID, 197, DokRok, DokOdMiesiac, DokDoMiesiac)

        Tmp = Place.UZObliczoneGet(PracID, DokRok, DokOdMiesiac, DokDoMiesiac, enUmowaZleceiaTyp.Opcja_A, enSkladnikiWedlugTypu.TypZrodlowy, SqlWhereBezPodatkuZryczaltowanego)
        PrzychodUZ_A = Tmp.Brutto
        KosztyUZ_A = Tmp.Koszty
        DochodUZ_A = PrzychodUZ_A - KosztyUZ_A
        PodatekUZ_A = Tmp.Podatek

        Tmp = Place.UZObliczoneGet(PracID, DokRok, DokOdMiesiac, DokDoMiesiac, enUmowaZleceiaTyp.Opcja_B, enSkladnikiWedlugTypu.TypZrodlowy, SqlWhereBezPodatkuZryczaltowanego)
        PrzychodUZ_B = Tmp.Brutto
        KosztyUZ_B = Tmp.Koszty
        DochodUZ_B = PrzychodUZ_B - KosztyUZ_B
        PodatekUZ_B = Tmp.Podatek

        ' The UZ totals are reduced by the author, A and B groups. With PrzychodUZ 10000, Aut
        ' 3000, A 2000 and B 1000, the remainder is 4000. The output later adds A and B back
        ' (7000) but not Aut, which has its own fields.
        PrzychodUZ = PrzychodUZ - PrzychodAut - PrzychodUZ_A - PrzychodUZ_B
        KosztyUZ = KosztyUZ - KosztyAut - KosztyUZ_A - KosztyUZ_B
        PodatekUZ = PodatekUZ - PodatekAut - PodatekUZ_A - PodatekUZ_B

        Przychod = Przychod - LekarzStazysta

        ' LekarzStazysta is removed from Przychod but added back here, so Dochod is the original
        ' Przychod minus both cost amounts. For example, 50000 with LekarzStazysta 8000,
        ' KosztyOgolem 3000 and LekarzStazystaKoszty 1000 gives Przychod 42000 and Dochod 46000.
        Dochod = Przychod - KosztyOgolem + LekarzStazysta - LekarzStazystaKoszty
        DochodUZ = PrzychodUZ - KosztyUZ

        ' Yes keeps the negative amount and No writes 0. The dialog is modal and appears for each
        ' employee whose result is negative.
        If Dochod < 0 Then
            If MsgBox("Dochód jest mniejszy od zera." & vbNewLine &
                      "Pozostawić ujemną kwotę (TAK) czy też wpisać 0 (NIE)", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Ujemny dochód") = MsgBoxResult.No Then
                Dochod = 0
            End If
        End If

        If DochodUZ < 0 Then
            If MsgBox("Dochód UZ jest mniejszy od zera." & vbNewLine &
                      "Pozostawić ujemną kwotę (TAK) czy też wpisać 0 (NIE)", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Ujemny dochód") = MsgBoxResult.No Then
                DochodUZ = 0
            End If
        End If

        If DochodAut < 0 Then
            If MsgBox("Dochód (autorski) jest mniejszy od zera." & vbNewLine &
                      "Pozostawić ujemną kwotę (TAK) czy też wpisać 0 (NIE)", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Ujemny dochód") = MsgBoxResult.No Then
                DochodAut = 0
            End If
        End If

        ' Dochod was already computed with the original cost, so this only changes the written
        ' cost field and the test below.
        If Przychod = 0 Then KosztyOgolem = 0

        ' A nonzero InfOKosztach is used as is. Zero means derive it: 5 when all five amounts are
        ' zero. Otherwise it is 3 if the cost setting at DataOd or at DataDo has Typ 1, else 1.
        Dim InfKoszty As Integer = InfOKosztach
        If InfKoszty = 0 Then
            If Przychod = 0 And KosztyOgolem = 0 And Podatek = 0 And LekarzStazysta = 0 And LekarzStazystaKoszty = 0 Then
                InfKoszty = 5
            Else
                ' Me.Place is needed because the local Place variable hides the form member of the
                ' same name.
                Dim TypP = Me.Place.SkladnikPracGet(PracID, enSkladnikiTraktujJako.NaKosztyUzyskaniaPrzychodu, -1, DataOd, 0)
                Dim TypK = Me.Place.SkladnikPracGet(PracID, enSkladnikiTraktujJako.NaKosztyUzyskaniaPrzychodu, -1, DataDo, 0)

                If TypP.Typ = 1 Or TypK.Typ = 1 Then
                    InfKoszty = 3
                Else
                    InfKoszty = 1
                End If

            End If
        End If

        ' All three layouts hold the same blocks in the same order. Only the starting field
        ' numbers differ, and versions 20 to 22 split the author block differently.
        Select Case DeklaracjaWersja
            Case 18, 19
                Param.Add("P34", InfKoszty)

                Dim I As Integer = 35

                Param.Add("P" & I, Przychod)
                Param.Add("P" & I + 1, KosztyOgolem)
                Param.Add("P" & I + 2, Dochod)
                Param.Add("P" & I + 3, Place.PIT1140_spec(1, PracID, DokRok, DokOdMiesiac, DokDoMiesiac))
                ' CInt rounds to the nearest integer with ties to even, so 123.50 becomes 124 and
                ' 124.50 becomes 124.
                Param.Add("P" & I + 4, CInt(Zaokr(Podatek, 1)))
                Param.Add("P" & I + 5, LekarzStazysta)
                Param.Add("P" & I + 6, LekarzStazystaKoszty)

                I = 55
                Param.Add("P" & I, PrzychodUZ + PrzychodUZ_B + PrzychodUZ_A)
                Param.Add("P" & I + 1, KosztyUZ + KosztyUZ_B + KosztyUZ_A)
                Param.Add("P" & I + 2, DochodUZ + DochodUZ_B + DochodUZ_A)
                ' Each tax is rounded before summing, so the total can differ from rounding the
                ' sum. For example, 10.40 three times gives 30, whereas rounding 31.20 once gives
                ' 31.
                Param.Add("P" & I + 3, CInt(Zaokr(PodatekUZ, 0.01D)) + CInt(Zaokr(PodatekUZ_B, 0.01D)) + CInt(Zaokr(PodatekUZ_A, 0.01D)))

                I = 63
                Param.Add("P" & I, PrzychodAut)
                Param.Add("P" & I + 1, KosztyAut)
                Param.Add("P" & I + 2, DochodAut)
                Param.Add("P" & I + 3, CInt(Zaokr(PodatekAut, 0.01D)))

                I = 75
                Param.Add("P" & I, ZwolnieniaNaZasadachOgolnych + ZwolnieniaNaZasadachWgTabeli)
                Param.Add("P" & I + 1, Place.PIT1140_spec(2, PracID, DokRok, DokOdMiesiac, DokDoMiesiac))
                Param.Add("P" & I + 2, EmeryturyRentyZFunduszuSwiadczenPorownawczych + EmeryturyRentyZFunduszuSwiadczenPorownawczychUZ)
                Param.Add("P" & I + 3, Place.PIT1140_spec(3, PracID, DokRok, DokOdMiesiac, DokDoMiesiac))
                Param.Add("P81", PitR)

                ' Called after the amount fields, starting at the number just past PitR's field.
                FillOswiadczenie(Param, 82)
                FillZera(Param, 35, 80)

            Case 20, 21

                Param.Add("P24", InfKoszty)
                Dim I As Integer = 25
                Param.Add("P" & I, Przychod)
                Param.Add("P" & I + 1, KosztyOgolem)
                Param.Add("P" & I + 2, Dochod)
                Param.Add("P" & I + 3, Place.PIT1140_spec(1, PracID, DokRok, DokOdMiesiac, DokDoMiesiac))
                Param.Add("P" & I + 4, CInt(Zaokr(Podatek, 1)))
                Param.Add("P" & I + 5, LekarzStazysta)
                Param.Add("P" & I + 6, LekarzStazystaKoszty)

                I = 45
                Param.Add("P" & I, PrzychodUZ + PrzychodUZ_B + PrzychodUZ_A)
                Param.Add("P" & I + 1, KosztyUZ + KosztyUZ_B + KosztyUZ_A)
                Param.Add("P" & I + 2, DochodUZ + DochodUZ_B + DochodUZ_A)
                Param.Add("P" & I + 3, CInt(Zaokr(PodatekUZ, 0.01D)) + CInt(Zaokr(PodatekUZ_B, 0.01D)) + CInt(Zaokr(PodatekUZ_A, 0.01D)))

                I = 53
                Param.Add("P" & I, PrzychodAutBezKosztow)
                ' Reduces to PrzychodAut minus KosztyAut, so a No answer to the author prompt does
                ' not zero this field. For example, Aut 5000, BezKosztow 2000 and costs 1500 give
                ' 2000, 3500, 3000 and 1500 for P53, P54, P56 and P57.
                Param.Add("P" & I + 1, PrzychodAutBezKosztow + (PrzychodAut - PrzychodAutBezKosztow) - KosztyAut)
                Param.Add("P" & I + 2, CInt(Zaokr(PodatekAut, 0.01D)))

                Param.Add("P" & I + 3, PrzychodAut - PrzychodAutBezKosztow)
                Param.Add("P" & I + 4, KosztyAut)

                I = 66
                Param.Add("P" & I, ZwolnieniaNaZasadachOgolnych + ZwolnieniaNaZasadachWgTabeli)
                Param.Add("P" & I + 1, Place.PIT1140_spec(2, PracID, DokRok, DokOdMiesiac, DokDoMiesiac))
                Param.Add("P" & I + 2, EmeryturyRentyZFunduszuSwiadczenPorownawczych + EmeryturyRentyZFunduszuSwiadczenPorownawczychUZ)
                Param.Add("P" & I + 3, Place.PIT1140_spec(3, PracID, DokRok, DokOdMiesiac, DokDoMiesiac))
                Param.Add("P72", PitR)

                FillOswiadczenie(Param, 73)
                FillZera(Param, 25, 71)

            ' Same as versions 20 and 21, with every field number shifted up by four.
            Case 22

                Param.Add("P28", InfKoszty)
                Dim I As Integer = 29
                Param.Add("P" & I, Przychod)
                Param.Add("P" & I + 1, KosztyOgolem)
                Param.Add("P" & I + 2, Dochod)
                Param.Add("P" & I + 3, Place.PIT1140_spec(1, PracID, DokRok, DokOdMiesiac, DokDoMiesiac))
                Param.Add("P" & I + 4, CInt(Zaokr(Podatek, 1)))
                Param.Add("P" & I + 5, LekarzStazysta)
                Param.Add("P" & I + 6, LekarzStazystaKoszty)

                I = 49
                Param.Add("P" & I, PrzychodUZ + PrzychodUZ_B + PrzychodUZ_A)
                Param.Add("P" & I + 1, KosztyUZ + KosztyUZ_B + KosztyUZ_A)
                Param.Add("P" & I + 2, DochodUZ + DochodUZ_B + DochodUZ_A)
                Param.Add("P" & I + 3, CInt(Zaokr(PodatekUZ, 0.01D)) + CInt(Zaokr(PodatekUZ_B, 0.01D)) + CInt(Zaokr(PodatekUZ_A, 0.01D)))

                I = 57
                Param.Add("P" & I, PrzychodAutBezKosztow)
                Param.Add("P" & I + 1, PrzychodAutBezKosztow + (PrzychodAut - PrzychodAutBezKosztow) - KosztyAut)
                Param.Add("P" & I + 2, CInt(Zaokr(PodatekAut, 0.01D)))

                Param.Add("P" & I + 3, PrzychodAut - PrzychodAutBezKosztow)
                Param.Add("P" & I + 4, KosztyAut)

                I = 70
                Param.Add("P" & I, ZwolnieniaNaZasadachOgolnych + ZwolnieniaNaZasadachWgTabeli)
                Param.Add("P" & I + 1, Place.PIT1140_spec(2, PracID, DokRok, DokOdMiesiac, DokDoMiesiac))
                Param.Add("P" & I + 2, EmeryturyRentyZFunduszuSwiadczenPorownawczych + EmeryturyRentyZFunduszuSwiadczenPorownawczychUZ)
                Param.Add("P" & I + 3, Place.PIT1140_spec(3, PracID, DokRok, DokOdMiesiac, DokDoMiesiac))
                Param.Add("P76", PitR)

                FillOswiadczenie(Param, 77)
                ' The range starts at 25, below this layout's first amount field at 29.
                FillZera(Param, 25, 75)

        End Select

    End Function

    ''' <summary>
    ''' Always returns True and fills Param in place. Only DataOd's year is used, and FillPracownik
    ''' gets the same arguments as versions 20 to 22 of Generate11.
    ''' </summary>
    Private Function Generate8C(ByRef Param As Hashtable, ByVal PracID As Long) As Boolean
        Generate8C = True

        FillFirma(Param, enDeklaracjaTyp.PIT8C, True)
        FillPracownik(Param, PracID, 10, 5, False, True)

        Dim Rok As Integer

        Dim Place As New Place

        Rok = DataOd.Year

        ' Three slots are preallocated so GetPITC can write to indexes 0 to 2; any slot it leaves
        ' untouched is written with its initial value.
        Dim PracKwoty() As String = {"", "", ""}
        Dim PodatekPrzekazany() As Decimal = {0D, 0D, 0D}
        Place.GetPITC(PracID, Rok, PracKwoty, PodatekPrzekazany)
        Dim I2 As Integer = 24
        Param.Add("P" & I2, PracKwoty(0))
        Param.Add("P" & I2 + 1, PodatekPrzekazany(0))
        Param.Add("P" & I2 + 2, PracKwoty(1))
        Param.Add("P" & I2 + 3, PodatekPrzekazany(1))
        Param.Add("P" & I2 + 4, PracKwoty(2))
        Param.Add("P" & I2 + 5, PodatekPrzekazany(2))
        ' P24 to P29 alternate amount and tax for each of the three slots. P30 sums the three
        ' taxes, for example 100.50 + 20 + 0 gives 120.50.
        Param.Add("P" & I2 + 6, PodatekPrzekazany(0) + PodatekPrzekazany(1) + PodatekPrzekazany(2))

        ' The two ranges skip field 48, and field 49 is covered by the second call.
        FillZera(Param, 31, 47)

        FillZera(Param, 49, 49)

        FillOswiadczenie(Param, 50)
        FillOswiadczenie(Param, 53)

    End Function

End Class
