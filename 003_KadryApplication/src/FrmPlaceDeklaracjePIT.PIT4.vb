' Builds the numbered P-key values for the PIT-4, PIT-4R and PIT-8AR declarations and adds them to
' a Hashtable. The amounts come from the form's controls and from totals fetched per category,
' year and month. Execute seeds the controls from the main window's date and employee picker, and
' the read-only properties read those controls back, so each generator uses whatever the user last
' set. Generate4 covers the single month on the form, while Generate4R and Generate8AR loop over
' all twelve months and compute each key from a version-dependent base. Hashtable.Add throws on a
' key already present, so the key ranges each generator writes must stay disjoint.
Imports Lanlerix.Kadry
Imports Lanlerix.Common
Imports KadryLogic
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry.Logic.Place

Partial Public Class FrmPlaceDeklaracjePIT
    Inherits Global.KadryApplication.Controls.BaseForm

    ''' <summary>
    ''' Returns False for every Operation value.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        ' Every field filled below comes from dt, so the month shift decides the year, the month,
        ' the year range and the transfer date together.
        Dim dt As Date = fMain.DateTimePicker1.Value.Date
        Dim vi As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        ' The stored setting is a string converted with CBool; when it is true the whole form
        ' moves back one month.
        If CBool(vi.GetVariable("frmmain", "deklaracje.formermonth", CStr(True))) Then
            ' poprzedni miesiac'
            dt = dt.AddMonths(-1)
        End If

        txtRok.Value = dt.Year
        txtMiesiac.Value = dt.Month
        ' The year range always spans the whole calendar year of dt, from 1 January to 31
        ' December.
        txtDataOd.Value = DateSerial(dt.Year, 1, 1)
        txtDataDo.Value = DateSerial(dt.Year, 12, 31)

        _pracID = fMain.PracownicyWybor1.CurrentID
        _GroupID = fMain.PracownicyWybor1.CurrentGroupID
        ' The list must already hold at least two items, because the code replaces items 0 and 1
        ' rather than adding them.
        lstPrac.Items(0) = "Wybrana grupa: " & fMain.PracownicyWybor1.CmbDzialy.Text
        lstPrac.Items(1) = "Wybrana osoba: " & fMain.PracownicyWybor1.cmbPracownicy.Text

        ' DateSerial rolls an out-of-range month into the next year, so for month 12 the value 13
        ' becomes the 20th of January of the following year.
        dsDataPrzekazaniaZaliczki.Value = DateSerial(dt.Year, dt.Month + 1, 20)

    End Sub

    Private ReadOnly Property FOrmularzRodzaj() As Integer
        Get
            ' Turns the zero-based combo index into a 1-based form kind; with nothing selected,
            ' the index -1 gives 0.
            Return dsRodzajFormularza.SelectedIndex + 1
        End Get
    End Property

#Region " Wlasosci zwracajace dane z kontrolek "
    Private ReadOnly Property DeklaracjaTyp() As enDeklaracjaTyp
        Get
            ' If no option button is checked, t keeps the enum's default value.
            Dim t As enDeklaracjaTyp
            If optpit11.Checked Then
                t = enDeklaracjaTyp.PIT11
            ElseIf optpit4.Checked Then
                t = enDeklaracjaTyp.PIT4
            ElseIf optpit40.Checked Then
                t = enDeklaracjaTyp.PIT40
            ElseIf optPit2.Checked Then
                t = enDeklaracjaTyp.PIT2
            ElseIf optPit4R.Checked Then
                t = enDeklaracjaTyp.PIT4R
            ElseIf optPit8AR.Checked Then
                t = enDeklaracjaTyp.PIT8AR
            ElseIf optPIT8C.Checked Then
                t = enDeklaracjaTyp.PIT8C
            ElseIf optIFT1r.Checked Then
                t = enDeklaracjaTyp.IFT1R
            End If
            Return t
        End Get
    End Property

    Private ReadOnly Property DeklaracjaName() As String
        Get
            Select Case DeklaracjaTyp
                Case enDeklaracjaTyp.PIT11 : Return "PIT11"
                Case enDeklaracjaTyp.PIT4 : Return "PIT4"
                Case enDeklaracjaTyp.PIT40 : Return "PIT40"
                Case enDeklaracjaTyp.PIT2 : Return "PIT2"
                Case enDeklaracjaTyp.PIT4R : Return "PIT4R"
                Case enDeklaracjaTyp.PIT8AR : Return "PIT8AR"
                Case enDeklaracjaTyp.PIT8C : Return "PIT8C"
                Case enDeklaracjaTyp.IFT1R : Return "IFT1R"
                ' Any value outside the eight handled types gives an empty name.
                Case Else : Return ""
            End Select
        End Get
    End Property
    Private ReadOnly Property DeklaracjaWersja() As Integer
        Get
            ' With no version selected, the first list item is used, and the item is converted
            ' implicitly to Integer.
            If lstWersja.SelectedIndex = -1 Then Return lstWersja.Items(0)
            Return lstWersja.SelectedItem
        End Get
    End Property
    Private ReadOnly Property Rok() As Integer
        Get
            Return txtRok.Value
        End Get
    End Property
    Private ReadOnly Property Miesiac() As Integer
        Get
            Return txtMiesiac.Value
        End Get
    End Property
    Private ReadOnly Property MiesiacFmt() As String
        Get
            ' The Integer is converted to a string, and single-digit months get a leading zero: 3
            ' gives "03", while 11 stays "11".
            Dim r As String = Me.Miesiac
            If r.Length = 1 Then r = "0" & r
            Return r
        End Get
    End Property
    Private ReadOnly Property Imie() As String
        Get
            Return txtImie.Text
        End Get
    End Property
    Private ReadOnly Property Nazwisko() As String
        Get
            Return txtNazwisko.Text
        End Get
    End Property
    Private ReadOnly Property PitR() As Integer
        Get
            ' IIf maps a true lstPitR to 1 and anything else to 2; PitRBool below maps the same
            ' value to 1 or 0 instead.
            Return IIf(lstPitR.Value, 1, 2)
        End Get
    End Property
    Private ReadOnly Property PitRBool() As Integer
        Get
            Return IIf(lstPitR.Value, 1, 0)
        End Get
    End Property
    Private ReadOnly Property NIP3Bool() As Integer
        Get
            Return IIf(dscbNIP3.Value, 1, 0)
        End Get
    End Property
    Private ReadOnly Property InfOKosztach() As Integer
        Get
            ' The raw zero-based index is returned, so it is -1 when nothing is selected.
            Return lstInfOKosztach.SelectedIndex
        End Get
    End Property
    Private ReadOnly Property DataOd() As Date
        Get
            Return txtDataOd.Value
        End Get
    End Property
    Private ReadOnly Property DataDo() As Date
        Get
            Return txtDataDo.Value
        End Get
    End Property
    Private ReadOnly Property DataPrzekazaniaZaliczki() As Date
        Get
            Return dsDataPrzekazaniaZaliczki.Value
        End Get
    End Property
#End Region


    ''' <summary>
    ''' Fills the PIT-4 keys for the single year and month set on the form, after FillFirma has
    ''' added the company keys.
    ''' </summary>
    Private Function Generate4(ByRef Param As System.Collections.Hashtable) As Boolean
        Dim Nastepujace As Decimal
        Dim Pracodawca As Decimal

        ' formularz 4     

        FillFirma(Param, enDeklaracjaTyp.PIT4, False)

        Dim PrevD, Przekaza, NaPodstawLat As Decimal
        Dim DoZwrotu As Decimal
        Dim MetIlo As Decimal
        Dim ForKra As Decimal
        Dim Zwrotka As Decimal

        Dim P As New Place()

        Nastepujace = GetKwota(BezPracodawcow, enSkladnikiTraktujJako.PIT4_Nastepujace, Rok, Miesiac, Miesiac)
        ' 20 Pracodawca - 77-36
        Pracodawca = GetKwota(BezPracodawcow, enSkladnikiTraktujJako.PIT4_PracodawcaPIT36blokada, Rok, Miesiac, Miesiac)
        PrevD = P.DeklaracjaGetIlePodatnikow(Rok, Miesiac, -7)
        '  43
        Przekaza = GetKwota(BezPracodawcow, enSkladnikiTraktujJako.PIT4_PrzekazPodAgWyk, Rok, Miesiac, Miesiac)
        '  50
        NaPodstawLat = GetKwotaUZ(-1, enSkladnikiTraktujJako.PIT4_NaPodstawie_art40, Rok, Miesiac, Miesiac, "")
        ' 46
        DoZwrotu = -GetKwota(BezPracodawcow, enSkladnikiTraktujJako.PIT4_DoZwrotuNad, Rok, Miesiac, Miesiac)
        ' 47 Pożyczki
        MetIlo = GetKwota(BezPracodawcow, enSkladnikiTraktujJako.PIT4_Komornicze, Rok, Miesiac, Miesiac)
        ' 51
        ForKra = Przekaza + NaPodstawLat + DoZwrotu - MetIlo

        ' From the values read above, P51 is computed as Przekaza + NaPodstawLat + DoZwrotu -
        ' MetIlo, with DoZwrotu already negated. For example, 1000 + 50 + (-20) - 30 gives 1000.
        Param.Add("P19", PrevD)
        Param.Add("P20", Nastepujace - Pracodawca)
        ' P21, P50 and P53 are added only for versions 16 and 17. Version 17 passes the value
        ' through Zaokr with step 1 and CInt, while version 16 keeps the raw Decimal.
        Select Case DeklaracjaWersja
            Case 16
                Param.Add("P21", Przekaza)
            Case 17
                Param.Add("P21", CInt(Zaokr(Przekaza, 1D)))
        End Select
        Param.Add("P43", Przekaza)
        Select Case DeklaracjaWersja
            Case 16
                Param.Add("P50", NaPodstawLat)
            Case 17
                Param.Add("P50", CInt(Zaokr(NaPodstawLat, 1D)))
        End Select

        Param.Add("P46", DoZwrotu)
        Param.Add("P47", MetIlo)
        Param.Add("P51", ForKra)
        ' 52 Zaliczka do Zwrotka  

        Zwrotka = 0
        ' P52 exists only when dsPobracWyn is set and the version is above 16. It holds 0.3% of
        ' ForKra, so 1000 gives 3. In every other case Zwrotka stays 0.
        If dsPobracWyn.Value = True And Me.DeklaracjaWersja > 16 Then
            Zwrotka = CInt(Zaokr(ForKra * 0.003, 1D))
            Param.Add("P52", Zwrotka)
        End If
        Select Case DeklaracjaWersja
            Case 16
                Param.Add("P53", ForKra)
            Case 17
                ' For version 17, P53 subtracts Zwrotka, so 1000 becomes 997 when P52 was written.
                Param.Add("P53", ForKra - Zwrotka)
        End Select
     
        ' The statement keys start at 55, and P57 follows them.
        FillOswiadczenie(Param, 55)

        'Data przekazania zaliczki'
        Param.Add("P57", DataPrzekazaniaZaliczki)

        Return True
    End Function

    ''' <summary>
    ''' Fills the annual PIT-4R keys, one set per month of Rok. Offset depends on the version: 18
    ''' for versions 2 and 3, 8 for versions 4 and 5, and 0 for any other version.
    ''' </summary>
    Private Function Generate4R(ByRef Param As System.Collections.Hashtable) As Boolean
        ' formularz 4      

        FillFirma(Param, enDeklaracjaTyp.PIT4R, True)

        Dim P As New Place()
        Dim PrevD, PrevDT, NaPodstawLatT As Decimal
        Dim AvlD As Decimal
        Dim Nast As Decimal
        Dim Renta As Decimal
        Dim ToSum As Decimal
        Dim LpOsReal As Decimal
        Dim ZaPrzech As Decimal
        Dim NieUz As Decimal
        Dim ZaplZaUbezp As Decimal

        Dim IBezPrac As Integer = -14
        Dim t As Integer
        Dim Offset As Integer
        Select Case DeklaracjaWersja
            Case 2, 3 : Offset = 18
            Case 4, 5 : Offset = 8
        End Select


        ' The loop variable Miesiac hides the form's Miesiac property, so every fetch inside the
        ' loop uses the loop month.
        For Miesiac As Integer = 1 To 12

            Nast = GetKwota(IBezPrac, enSkladnikiTraktujJako.PIT4_Nastepujace, Me.Rok, Miesiac, Miesiac)
            PrevD = GetKwota(IBezPrac, enSkladnikiTraktujJako.PIT4_PrzekazPodAgWyk, Me.Rok, Miesiac, Miesiac)
            AvlD = GetKwota(IBezPrac, enSkladnikiTraktujJako.PIT4_PracodawcaPIT36blokada, Me.Rok, Miesiac, Miesiac)
            NieUz = GetKwotaUZ(-1, enSkladnikiTraktujJako.PIT4_NaPodstawie_art40, Me.Rok, Miesiac, Miesiac, "")


            LpOsReal = P.DeklaracjaGetIlePodatnikow(Me.Rok, Miesiac, IBezPrac)

            ' Months 1 to 6 put the taxpayer count at Offset+1 to Offset+6 and the amount at
            ' Offset+7 to Offset+12. Months 7 to 12 use Offset+13 to Offset+18 for the count and
            ' Offset+19 to Offset+24 for the amount. With Offset 8, month 3 writes P11 and P17,
            ' and month 9 writes P23 and P29.
            If Miesiac < 7 Then
                Param.Add("P" & Offset + Miesiac, LpOsReal)
                Param.Add("P" & Offset + 6 + Miesiac, Zaokr(PrevD, 1D))
            Else
                Param.Add("P" & Offset + 6 + Miesiac, LpOsReal)
                Param.Add("P" & (Offset + 12 + Miesiac), Zaokr(PrevD, 1D))
            End If
            ' The same amount is also written to Offset+37 to Offset+48, and NieUz goes to
            ' Offset+101 to Offset+112.
            Param.Add("P" & (Offset + 36 + Miesiac), Zaokr(PrevD, 1D))
            Param.Add("P" & (Offset + 100 + Miesiac), Zaokr(NieUz, 1D))


            Renta = 0
            PrevDT = 0
            ' wiersz 19 tylko za pierwsze 4 miesiace
            Select Case Miesiac
                ' Only months 1 to 4 get a nonzero Renta, written to Offset+73 to Offset+76. The
                ' value is negated, so a stored return of 20 becomes -20.
                Case 1, 2, 3, 4
                    Renta = -Zaokr(GetKwota(IBezPrac, enSkladnikiTraktujJako.PIT4_DoZwrotuNad, Me.Rok, Miesiac, Miesiac), 1D)
            End Select
            Select Case Miesiac
                Case 1, 2 : Param.Add("P" & (Offset + 72 + Miesiac), Renta)
                Case 3, 4
                    Param.Add("P" & (Offset + 72 + Miesiac), Renta)
            End Select


            NaPodstawLatT = Zaokr(GetKwota(IBezPrac, enSkladnikiTraktujJako.PIT4_Komornicze, Me.Rok, Miesiac, Miesiac), 1D)
            ' These keys span Offset+77 to Offset+88. Together with the Renta keys they form the
            ' block that the zero-fill loop below skips.
            Param.Add(("P" & Offset + 76 + Miesiac), NaPodstawLatT)

            ' The monthly total combines the stepped amounts. For example, 1000 + 50 + (-20) - 30
            ' gives 1000, which goes to Offset+125 to Offset+136.
            ToSum = Zaokr(PrevD, 1D) + Zaokr(NieUz, 1D) + Renta - NaPodstawLatT
            Param.Add(("P" & Offset + 124 + Miesiac), ToSum)

            ZaplZaUbezp = 0
            ' Offset+137 to Offset+148 are written in both branches, with 0 when dsPobracWyn is
            ' off. The total at Offset+149 to Offset+160 is therefore always ToSum minus that
            ' value.
            If dsPobracWyn.Value = True Then
                ZaplZaUbezp = Zaokr(ToSum * 0.003, 1D)
                Param.Add(("P" & Offset + 136 + Miesiac), ZaplZaUbezp)
            Else
                Param.Add(("P" & Offset + 136 + Miesiac), ZaplZaUbezp)
            End If

            ZaPrzech = ToSum - ZaplZaUbezp


            Param.Add("P" & Offset + 148 + Miesiac, ZaPrzech)

        Next Miesiac

        ' zeruje druga kolumne

        For t = Offset + 25 To Offset + 36
            ' The zero blocks fill the gaps between the monthly keys: Offset+25 to Offset+36,
            ' Offset+49 to Offset+72, Offset+89 to Offset+100, and Offset+113 to Offset+124.
            ' Together with the monthly keys they cover Offset+1 to Offset+160 with no key added
            ' twice.
            Param.Add("P" & t, 0)
        Next
        Dim rodz As Integer
        For t = Offset + 49 To Offset + 100
            rodz = t
            If rodz >= Offset + 73 AndAlso rodz <= Offset + 88 Then Continue For
            Param.Add("P" & t, 0)
        Next
        For t = Offset + 113 To Offset + 124
            Param.Add("P" & t, 0)
        Next

        ' The statement keys start at Offset+162, just past the last monthly total.
        FillOswiadczenie(Param, Offset + 162)

        Return True
    End Function
    ''' <summary>
    ''' Fills the annual PIT-8AR keys, one set per month of Rok, placing each value at a version
    ''' base plus the month.
    ''' </summary>
    Private Function Generate8AR(ByRef Param As System.Collections.Hashtable) As Boolean
        ' formularz 8AR        

        FillFirma(Param, enDeklaracjaTyp.PIT8AR, True)

        Dim P As New Place

        Dim IBezPrac As Integer = -14
        Dim t As Integer
        Dim Miesiac As Integer
        Dim BaseA As Integer
        Dim BaseB As Integer
        Dim BaseC As Integer
        Dim BaseD As Integer

        ' For versions 3 and 4 the bases are 56, 152, 164 and 188, so month 1 writes P57, P153,
        ' P165 and P189. Versions outside 1 to 5 leave all bases at 0.
        Select Case DeklaracjaWersja
            Case 1, 2
                BaseA = 66
                BaseB = BaseA + 96
                BaseC = BaseA + 108
                BaseD = BaseA + 132
            Case 3, 4
                BaseA = 56
                BaseB = BaseA + 96
                BaseC = BaseA + 108
                BaseD = BaseA + 132
            Case 5
                BaseA = 68
                BaseB = 164
                BaseC = 176
                BaseD = 200
        End Select


        For Miesiac = 1 To 12

            Dim S As Decimal = GetKwotaUZ(-1, enSkladnikiTraktujJako.PIT8AR_art13, Me.Rok, Miesiac, Miesiac, "")

            Dim SA As Decimal = GetKwotaUZ(-1, enSkladnikiTraktujJako.PIT8AR_art30b, Me.Rok, Miesiac, Miesiac, "")

            Param.Add("P" & (BaseA + Miesiac), Zaokr(SA, 1D))
            Param.Add("P" & (BaseB + Miesiac), Zaokr(S, 1D))
            ' Version 1 writes the sum with step 1. Versions 2 to 5 use step 0.01 and format the
            ' result with fmtDEC.
            Select Case DeklaracjaWersja
                Case 1
                    Param.Add("P" & (BaseC + Miesiac), Zaokr(S + SA, 1D))
                    Param.Add("P" & (BaseD + Miesiac), Zaokr(S + SA, 1D))
                Case 2, 3, 4, 5
                    Param.Add("P" & (BaseC + Miesiac), fmtDEC(Zaokr(S + SA, 0.01D)))
                    Param.Add("P" & (BaseD + Miesiac), fmtDEC(Zaokr(S + SA, 0.01D)))
            End Select

        Next

        ' zeruje druga kolumne
        Select Case DeklaracjaWersja
            ' BaseA is reused here as the start of the zero-fill, so it no longer holds the
            ' monthly base.
            Case 1, 2
                BaseA = 19
            Case 3, 4, 5
                BaseA = 9
        End Select
        Select Case DeklaracjaWersja
            Case 1
                ' For version 1, the loop skips 67 to 78, which are BaseA+1 to BaseA+12 of the
                ' monthly loop.
                For t = 19 To 162
                    If t >= 67 AndAlso t <= 78 Then Continue For
                    Param.Add("P" & t, 0)
                Next
            Case 2, 3, 4
                ' For versions 3 and 4, the blocks are 9 to 56, 69 to 92 and 93 to 152. Keys 57 to
                ' 68 are left to the monthly values, and the middle block is filled with the
                ' string "0.00" rather than 0.
                For t = BaseA To BaseA + 47
                    Param.Add("P" & t, 0)
                Next
                For t = BaseA + 60 To BaseA + 83
                    Param.Add("P" & t, "0.00")
                Next
                For t = BaseA + 84 To BaseA + 143
                    Param.Add("P" & t, 0)
                Next
            Case 5
                ' Version 5 uses fixed ranges that leave room for its monthly blocks: 69 to 80,
                ' 165 to 176, 177 to 188 and 201 to 212.
                For t = 9 To 68
                    Param.Add("P" & t, 0)
                Next
                For t = 81 To 104
                    Param.Add("P" & t, "0.00")
                Next
                For t = 105 To 164
                    Param.Add("P" & t, 0)
                Next
                For t = 189 To 200
                    Param.Add("P" & t, 0)
                Next
        End Select

        Select Case DeklaracjaWersja
            Case 5
            Case Else
                ' Every version except 5 also zeroes BaseA+168 to BaseA+179, for example 177 to
                ' 188 for versions 3 and 4. Version 5 zeroes those keys in its own fixed ranges
                ' instead.
                For t = BaseA + 168 To BaseA + 179
                    Param.Add("P" & t, 0)
                Next
        End Select

        Select Case DeklaracjaWersja
            ' Each statement start falls just past that version's last monthly key: 211 follows
            ' 210, 201 follows 200, and 213 follows 212.
            Case 1, 2 : FillOswiadczenie(Param, 211)
            Case 3, 4 : FillOswiadczenie(Param, 201)
            Case 5 : FillOswiadczenie(Param, 213)
        End Select

        Return True
    End Function

End Class
