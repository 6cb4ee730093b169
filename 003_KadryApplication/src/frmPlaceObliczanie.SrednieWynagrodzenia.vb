Imports Microsoft.VisualBasic.FileIO
Imports MagicLibrary
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Wydruki
Imports KC = Lanlerix.Kadry.Logic
Imports System.Data.SqlClient

Partial Public Class frmPlaceObliczanie
    Inherits Controls.BaseForm

#Region "Deklaracje"

#End Region

    Private Function PodstawaZusDlaOddelegowanychZaGranice(PracID As Long) As Decimal
        Dim Procent, Minuend, Potracenia, Wynik, TmpDec As Decimal
        Dim UrlopChoroba As Integer

        Minuend = StalaGetWartoscEx(Place.enStaleFinansowe.Kwota_do_podstawy_ogranicz_jak_zagranica)
        TmpDec = StalaGetWartoscEx(Place.enStaleFinansowe.Kwota_do_podstawy_ogranicz_jak_zagranica)
        UrlopChoroba = PracNieobecnosci.DniNieobecnosci + PracNieobecnosci.DniChoroby
        If UrlopChoroba > 0 Then
            ' The monthly amount is reduced per day of leave or sickness. Example: 3000 over 30
            ' calendar days with 5 days absent deducts 500, leaving 2500. Zero calendar days
            ' throws a division by zero here.
            Potracenia = (Minuend / Kalendarz(PracID).DniKalendarzowe) * UrlopChoroba
            TmpDec -= Potracenia
        End If

        Return TmpDec
    End Function

    Private Function GetPodstawaZUSWlasciciela() As Decimal
        'pobieranie stalej, dla rem-ubezp (dla choroby osobno podstawa - jeżeli w ciagu roku było chorobowe)
        'dla sposobu wyliczania co sensowniejszy bylo pojscie przeze mnie

        Dim TmpDec, WynikDec As Decimal

        TmpDec = 0

        'tutaj faktycznie podstawa zus powinna miec minimum 30% minimalnego wynagrodzenia, ale firmy stosuja jakies pojedyncze algorytmy
        Select Case Pracownik.KodUbezpieczenia4
            Case "0561", "0570"
                ' Codes 0561 and 0570 use 30% of the minimum wage, rounded to 2 places. Example:
                ' 4000 gives 1200.00.
                TmpDec = Zaokr(Convert.ToDouble(0.3) * Convert.ToDouble(StalaGetWartoscEx(Place.enStaleFinansowe.kwota_minimalna)), 0.01)
            Case Else
                TmpDec = StalaGetWartoscEx(Place.enStaleFinansowe.Podstawa_skladek_emerytal_rent_chorob)
        End Select

        If PracNieobecnosci.DniChoroby > 0 Then 'zakladam ze dzien choroby - nic posulugiwany sie podstawa pelna zus
            ' The base is prorated over the calendar days not spent sick, rounded after
            ' multiplying. Example: 1200 / 30 * (30 - 6) = 960.00.
            TmpDec = Zaokr((TmpDec / Kalendarz(Pracownik.ID).DniKalendarzowe) * (Kalendarz(Pracownik.ID).DniKalendarzowe - PracNieobecnosci.DniChoroby), 0.01)
        End If


        WynikDec = TmpDec

        Return WynikDec
    End Function


    Private Function GetPodstawaZUSZdrowotnaWlasciciela(Mult As Integer) As Decimal
        'pobieranie stalej, dla rem-ubezp (dla choroby osobno podstawa - jeżeli w ciagu roku było chorobowe)
        'dla sposobu wyliczania co sensowniejszy bylo pojscie przeze mnie

        Dim TmpDec, WynikDec As Decimal

        TmpDec = StalaGetWartoscEx(Place.enStaleFinansowe.Podstawa_skladki_zdrowot)
        ' A multiplier of 1 or less leaves the single base unchanged.
        If Mult > 1 Then
            TmpDec *= Mult
        End If

        WynikDec = TmpDec

        Return WynikDec
    End Function

    Private Function GetSrednieWynUrlopStale() As Decimal
        'GetSrednieWynUrlop, ktore jest czescia stala wynagrodzenia, dzielone przez ilość godzin w wymiarze->
        'suma liczona tylko ze skladnikow stalych, ktore podlegaja takze do sredniego wynagordzenia (do wyliczania urlopu)

        Dim tQuery, tSQL As String
        Dim tParam() As String

        ReDim tParam(4)
        tParam(0) = "SELECT SUM(pl_obliczone.skl_wartosc2) AS suma FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
        tParam(1) = "WHERE prac_id=" & Pracownik.ID
        tParam(2) = " and okres_id=" & _currentOkres.ID

        tQuery = tParam(0) & tParam(1) & tParam(2)

        ' Only fixed components that count toward the holiday average are summed, using
        ' skl_wartosc2. With no matching rows the SUM is NULL and is read as 0.
        tQuery += " and placeskladniki.staly=1 and placeskladniki.DOD_SRDURLOP=1"

        Dim mTable As DataTable = ADONET.GetQuery(GetConnectionString, tQuery)

        Dim Wynik As Decimal
        If Not ADONET.IsRecord(mTable) Then
            GetSrednieWynUrlopStale = 0
        Else
            Wynik = ADONET.CorrectNull(mTable.Rows(0).Item("Suma"), 0)
            GetSrednieWynUrlopStale = Wynik
        End If
    End Function


    Private Function GetSrednieWynUrlop() As Decimal
        'suma liczona tylko ze skl niestalych ktore podlegaja tez do sredniego wynagordzenia (do wyliczania urlopu)

        Dim tQuery, tSQL As String
        Dim tParam() As String

        ReDim tParam(4)
        tParam(0) = "SELECT SUM(skl_wartosc) as SUMA FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
        tParam(1) = "WHERE prac_id=" & Pracownik.ID
        tParam(2) = " and okres_id=" & _currentOkres.ID

        tQuery = tParam(0) & tParam(1) & tParam(2)

        'czyszczenie zapytania ze skladników, ktore nie wchodzą do Urlopu
        tQuery += " and placeskladniki.DOD_SRDURLOP=1 AND placeskladniki.staly<>1 and placeskladniki.srd_chor_typ<>2"

        Dim mTable As DataTable = ADONET.GetQuery(GetConnectionString, tQuery)

        Dim Wynik As Decimal
        If Not ADONET.IsRecord(mTable) Then
            Return 0
        Else
            Wynik = ADONET.CorrectNull(mTable.Rows(0).Item("Suma"), 0)
            Return Wynik
        End If

    End Function

    Private Function GetWynagrodzenieZaUrlopStale() As Decimal
        'liczy wynagrodzenie przypadajace za urlop (czesc stała) -> pobiera dzielnik podstawowy czyli srednie wynagrodzenie za godzine 
        '+ wyliczenie do ilu chcemy dokladnie dojsc (8-mycio/obliczeniowa/6-cio)

        Dim NetoRata, GodzTmp, SumaSkl, DzielnikKB As Decimal
        Dim Wynik, TmpDec As Decimal
        Dim sMsg, sTitle As String

        TmpDec = 0
        Wynik = 0

        SumaSkl = ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.Skl_ilos_godz)

        'doczytanie wymiaru zatrudnienia - wymagane do wyliczenia średniej - może być inny niż 100%
        GodzTmp = Kalendarz(Pracownik.ID).GodzinyRobocze
        If GodzTmp > 0 Then
            ' The hourly rate is kept multiplied by 100 and divided back out when the pay is
            ' computed. Example: SumaSkl 4000 and 160 working hours give 2500, and 20 paid leave
            ' hours then give 20 * 2500 / 100 = 500.00.
            TmpDec = SumaSkl * 100 / GodzTmp
        Else
            TmpDec = 0
        End If

        'jesli zerowa to zapytanie o wartosć dzielnika najcześciej spotykanego
        If TmpDec = 0 Then
            'tutaj zapytanie o wartoć dzielnika
            If TmpDec = 0 Then
                sMsg = "Podaj "
                sTitle = "Nie znaleziono wynagrodzenia"
            Else
                sMsg = "Skontroluj "
                sTitle = "Kontrola"
            End If

            sMsg += "wartość średniego godzinnego wyn. - część stała (na potrzeby urlopu)"
            sMsg += vbNewLine & "(dokładność 6 miejsc po przecinku)"

            If Not Decimal.TryParse(InputBox(sMsg, sTitle, TmpDec), TmpDec) Then TmpDec = 0
            ' The user types the hourly rate itself, so it is scaled by 100 to match the computed
            ' value. Non-numeric input, or Cancel, which returns an empty string, is taken as 0.
            TmpDec *= 100
        End If


        'obliczanie ilosci godzin do wyplaty
        GodzTmp = PracNieobecnosci.GodzinyUrlopuZWynagrodzeniem

        NetoRata = Zaokr((GodzTmp * TmpDec) / 100, 0.01)
        Wynik = NetoRata

        GetWynagrodzenieZaUrlopStale = Wynik
    End Function

    Private Function GetWynagrodzenieZaUrlopZmienne(Optional ByVal zJednegoMiesiaca As Boolean = False) As Decimal
        'liczy wynagrodzenie przypadajace za urlop (czesc zmienna) -> pobiera dzielnik podstawowy czyli srednie wynagrodzenie za godzine
        '+ wyliczenie do ilu chcemy dokladnie dojsc (8-mycio/obliczeniowa/6-cio)

        Dim NetoRata, GodzTmp, SumaSkl, DzielnikKB As Decimal
        Dim Wynik, TmpDec, NieobNatyg_BN_UrlNateg, NieobNatyg_BN, DiffGodz As Decimal
        Dim sMsg, sTitle As String
        Dim iRet As Long
        Dim PowtarzalnoscZM As Place.enSkladnikiWedlugTypu

        ' A zero constant takes the variable components for the prior-period sums; any other value
        ' takes the fixed ones.
        If StalaGetWartoscEx(Place.enStaleFinansowe.Wartosc_Zwykly_UrlopLiczonyZGodzin) = 0 Then
            PowtarzalnoscZM = Place.enSkladnikiWedlugTypu.Zmienny
        Else
            PowtarzalnoscZM = Place.enSkladnikiWedlugTypu.Stały
        End If

        Dim UrlopID As Integer = PlaceLogic.GetUrlopoweLiczonezMies(_CurrentDate, Pracownik.ID, _currentOkres.WyplataNumer)

        TmpDec = 0
        Wynik = 0

        'dni*wsp+nieobec.*100%=	nieobec x% -> nieobec x% =((dni*wsp+nieobec.*100%) / dni) 
        If zJednegoMiesiaca Then
            SumaSkl = PlaceLogic.ObliczonyGetSuma(Pracownik.ID, _currentOkres.ID, "traktuj_jako=" & Place.enSkladnikiTraktujJako.Skl_NieobecnosciZaNiepelnosprawnego)
            GodzTmp = PlaceLogic.ObliczonyGetSuma(Pracownik.ID, _currentOkres.ID, "traktuj_jako=" & Place.enSkladnikiTraktujJako.Skl_ilos_godz)
            If GodzTmp > 0 Then
                SumaSkl = SumaSkl * 100 / GodzTmp
            Else
                SumaSkl = 0
            End If
        Else
            If Not SprCzyUrlopNaPrzelomie() Then
                SumaSkl = PlaceLogic.ObliczonyPopGetSuma(Pracownik.ID, _currentOkres, "traktuj_jako=" & Place.enSkladnikiTraktujJako.Skl_NieobecnosciZaNiepelnosprawnego, Place.enSkladnikOkresySum.OkresPopUmowyOMie, UrlopID, 0, False, PowtarzalnoscZM)
                GodzTmp = PlaceLogic.ObliczonyPopGetSuma(Pracownik.ID, _currentOkres, "traktuj_jako=" & Place.enSkladnikiTraktujJako.Skl_ilos_godz, Place.enSkladnikOkresySum.OkresPopUmowyOMie, UrlopID, iRet, True, PowtarzalnoscZM)
                If GodzTmp > 0 Then
                    SumaSkl = SumaSkl * 100 / GodzTmp
                Else
                    SumaSkl = 0
                End If
            Else
                ' For a leave spanning the month boundary the prior-period sums are read with the
                ' period moved back one month, wrapping January to December of the previous year.
                ' The restore below must follow; if either lookup throws, _currentOkres stays one
                ' month back for the rest of the calculation.
                _currentOkres.Miesiac -= 1
                If _currentOkres.Miesiac = 0 Then
                    _currentOkres.Miesiac = 12
                    _currentOkres.Rok -= 1
                End If
                SumaSkl = PlaceLogic.ObliczonyPopGetSuma(Pracownik.ID, _currentOkres, "traktuj_jako=" & Place.enSkladnikiTraktujJako.Skl_NieobecnosciZaNiepelnosprawnego, Place.enSkladnikOkresySum.OkresPopUmowyOMie, UrlopID, 0, False, PowtarzalnoscZM)
                GodzTmp = PlaceLogic.ObliczonyPopGetSuma(Pracownik.ID, _currentOkres, "traktuj_jako=" & Place.enSkladnikiTraktujJako.Skl_ilos_godz, Place.enSkladnikOkresySum.OkresPopUmowyOMie, UrlopID, iRet, True, PowtarzalnoscZM)
                If GodzTmp > 0 Then
                    SumaSkl = SumaSkl * 100 / GodzTmp
                Else
                    SumaSkl = 0
                End If


                ' Undoes the shift above so later steps see the current period again, wrapping
                ' December back to January of the next year.
                _currentOkres.Miesiac += 1
                If _currentOkres.Miesiac = 13 Then
                    _currentOkres.Miesiac = 1
                    _currentOkres.Rok += 1
                End If
            End If
        End If


        'obliczanie ilosci godzin do wyplaty
        GodzTmp = PracNieobecnosci.GodzinyUrlopuZWynagrodzeniem

        ' When this constant is 1, leave hours come from the absence register, adding annual leave
        ' and the additional type. In single-month mode those hours are subtracted from the paid
        ' leave hours, floored at zero (40 - 16 = 24); otherwise they replace them.
        If StalaGetWartoscEx(Place.enStaleFinansowe.ZUS_L4_przysługujeL4ZaDziennyPracownikaNaDobe_JESLI_TAK__TO_TRAKTOWANE_BEDZIE_TAK_JAKBY_LICZONE_BYLO_NA_POSZCZEGOLNE_DNI) = 1 Then
            Dim tmpGodzUrlop As Decimal = CzasPracyLogic.NieobecnosciGet(Pracownik.ID, _CurrentRok, _CurrentMies, CzasPracy.enGrupyNieobecnosci.Nieobecnośći_InneGodzinowe, CzasPracy.enNieobecnosciTypy.Urlop_wypoczynkowy, "").GodzinyNieobecnosciRobocze
            Dim tmpDec2 As Decimal = CzasPracyLogic.NieobecnosciGet(Pracownik.ID, _CurrentRok, _CurrentMies, CzasPracy.enGrupyNieobecnosci.Nieobecnośći_InneGodzinowe, CzasPracy.enNieobecnosciTypy.Place_dodatkowy, "").GodzinyNieobecnosciRobocze
            ' In hour-based mode the register holds time values, which must be turned into decimal
            ' hours before they are added.
            If SystemGodzinowy Then
                CzasPracy.TimeToDecimal(tmpGodzUrlop, tmpGodzUrlop)
                CzasPracy.TimeToDecimal(tmpDec2, tmpDec2)
            End If
            tmpGodzUrlop += tmpDec2
            If zJednegoMiesiaca Then
                Dim NewGodzTmp As Decimal = 0
                NewGodzTmp = GodzTmp - tmpGodzUrlop
                If NewGodzTmp < 0 Then
                    NewGodzTmp = 0
                End If
                GodzTmp = NewGodzTmp
            Else
                GodzTmp = tmpGodzUrlop
            End If
        End If

        ' The user is asked only when no rate was found and there are leave hours to pay. With
        ' zero hours the result is 0 and no prompt appears.
        If SumaSkl = 0 And GodzTmp > 0 Then
            'tutaj zapytania o wartoć dzielnika
            If TmpDec = 0 Then
                sMsg = "Podaj "
                sTitle = "Nie znaleziono wynagrodzenia"
            Else
                sMsg = "Skontroluj "
                sTitle = "Kontrola"
            End If
            sMsg += "wartość średniego godzinnego wyn. - część zmienna (na potrzeby urlopu)" & If(zJednegoMiesiaca, "(okol.)", "")
            sMsg += vbNewLine & "(dokładność 6 miejsc po przecinku)"
            If Not Decimal.TryParse(InputBox(sMsg, sTitle, SumaSkl), SumaSkl) Then SumaSkl = 0
            SumaSkl *= 100
        End If

        ' Four decimals on the scaled rate equal six decimals on the real hourly rate, matching
        ' the precision named in the prompt. Example: 2512.34567 becomes 2512.3457.
        SumaSkl = Zaokr(SumaSkl, 0.0001)
        NetoRata = Zaokr((GodzTmp * SumaSkl) / 100, 0.01)
        Wynik = NetoRata

        GetWynagrodzenieZaUrlopZmienne = Wynik
    End Function

    Private Function GetSrednieWynChoroba() As Decimal
        'funkcja liczy wyn za choroba metoda srednich godzinowych (24m-ce) -> dzilimy srednie wynagr za godzine * przepracowane w m-cu
        '(jest to stara metoda 12-to mieiczna sprzed 2000 roku) 
        Dim Wynik, SuperTmp, SrednieWynagrodzenieChoroba, ChoroboweObnizanieProcent As Decimal
        Dim NieobniziString As String = ""


        'sprawdzanie czy odpowiednia ilosc przepracowanych dni aby odjac procent choroby
        ' Podstawa: przepracown. dni = 22 roboczych
        ' Użytkownik: ustawia podstawę na 11 po czym robi np. 6 dni choroby = od razu za ogol obniza.
        ' a to jest nie poprawne.
        '12-tym (50%) do 33-cim w macierzyn od1stego (od7 7%)
        If Kalendarz(Pracownik.ID).DniRobocze / 2 > (PracObecnosci.DniPrzepracowane + PracNieobecnosci.DniUrlopuzWynagrodzeniem) Then
            'obniza sie tutaj bo nie przepracowal dni w miesiacu - są odpowiednie przypadki w dniach
            SrednieWynagrodzenieChoroba = 0
        Else
            'tutaj wyliczeniowo enterpraise - wyliczanie bierze caly m-c do usrednina to IEO SrrZmiennAktualny ale i tak pobiera w takman metodie
            SrednieWynagrodzenieChoroba = PlaceLogic.SrednieDzienneWynagrodzenieChorobaOblicz(Pracownik.ID, _currentOkres.ID, PracObecnosci, PracNieobecnosci, Kalendarz(Pracownik.ID))
        End If

        'procent choroby (zbilansowane juz na dniach chorobowe)
        ChoroboweObnizanieProcent = PlaceLogic.GetChoroboweObnizanieProcent(_currentOkres.WyplataRok, _currentOkres.WyplataMiesiac, Pracownik.ID, _currentOkres.ID)

        ' The reduction percentage is applied as a fraction: an average of 200 with 0.2 gives 160.
        ' The average is 0 when worked days plus paid leave days are fewer than half the working
        ' days.
        Wynik = SrednieWynagrodzenieChoroba - (SrednieWynagrodzenieChoroba * ChoroboweObnizanieProcent)
        GetSrednieWynChoroba = Wynik

    End Function

    Private Function GetSrednieWynChorobaUZ(ByVal Rok As Integer, ByVal MiesiacOd As Integer, ByVal MiesiacDO As Integer, ByVal IleMies As Integer, Optional ByRef colMiesWyst As Collection = Nothing) As Decimal
        'jest w miarę to samo co się używało w ubezp - po prostu by nie kombinowac w PC zrobione. stara funkcja z 2001 oparta o manual(dokument)
        Dim Wynik, tmpDec As Decimal
        Dim Miesiac, tmpInt, IleWystapio As Integer
        Dim structUZ As Place.structUmowaZlecenieWynagrodzenie

        Wynik = 0
        IleWystapio = 0

        ' A start month below 1 means the window reaches into the previous year. Months 1 to
        ' MiesiacDO of Rok are read first, then months 12 + MiesiacOd to 12 of Rok - 1. Example:
        ' -2 reads months 10 to 12 of the previous year.
        If MiesiacOd < 1 Then
            tmpInt = 12 + MiesiacOd
            MiesiacOd = 1
            For Miesiac = MiesiacOd To MiesiacDO
                ' A month is counted only when a sickness contribution was charged. Its gross
                ' minus contributions is added even when that difference is not positive.
                structUZ = PlaceLogic.UZObliczoneGet(Pracownik.ID, Rok, Miesiac, Miesiac, Place.enUmowaZleceiaTyp.ZleceniePPD, Place.enSkladnikiWedlugTypu.Zmienny, " and UbezpSpol_CHOR=1")
                If structUZ.ZUSSKL_chor > 0 Then
                    Wynik += (structUZ.Brutto - structUZ.ZusSklUbezp)
                    If structUZ.Brutto - structUZ.ZusSklUbezp > 0 Then
                        IleWystapio = structUZ.IleWystapien
                        Try
                            If Not colMiesWyst Is Nothing Then
                                ' The month key is added only for a positive difference. A
                                ' repeated key makes Collection.Add throw, and the empty Catch
                                ' ignores it, so each month is listed once.
                                colMiesWyst.Add("K:" & Rok & Miesiac, "K:" & Rok & Miesiac)
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                End If
            Next
            MiesiacOd = tmpInt
            MiesiacDO = 12
            Rok -= 1
            For Miesiac = MiesiacOd To MiesiacDO
                structUZ = PlaceLogic.UZObliczoneGet(Pracownik.ID, Rok, Miesiac, Miesiac, Place.enUmowaZleceiaTyp.ZleceniePPD, Place.enSkladnikiWedlugTypu.Zmienny, " and UbezpSpol_CHOR=1")
                If structUZ.ZUSSKL_chor > 0 Then
                    Wynik += (structUZ.Brutto - structUZ.ZusSklUbezp)
                    If structUZ.Brutto - structUZ.ZusSklUbezp > 0 Then
                        IleWystapio += structUZ.IleWystapien
                        Try
                            If Not colMiesWyst Is Nothing Then
                                colMiesWyst.Add("K:" & Rok & Miesiac, "K:" & Rok & Miesiac)
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                End If
            Next
        Else
            For Miesiac = MiesiacOd To MiesiacDO
                structUZ = PlaceLogic.UZObliczoneGet(Pracownik.ID, Rok, Miesiac, Miesiac, Place.enUmowaZleceiaTyp.ZleceniePPD, Place.enSkladnikiWedlugTypu.Zmienny, " and UbezpSpol_CHOR=1")
                If structUZ.ZUSSKL_chor > 0 Then
                    Wynik += (structUZ.Brutto - structUZ.ZusSklUbezp)
                    If structUZ.Brutto - structUZ.ZusSklUbezp > 0 Then
                        IleWystapio = structUZ.IleWystapien
                        Try
                            If Not colMiesWyst Is Nothing Then
                                colMiesWyst.Add("K:" & Rok & Miesiac, "K:" & Rok & Miesiac)
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                End If
            Next
        End If

        Return Wynik

    End Function

    ''' <summary>
    ''' Stage 1 sets the bases and flags and runs the social contributions, stage 2 runs the health
    ''' contribution, and stage 3 passes the ZUS-account difference. Any other stage does nothing.
    ''' </summary>
    Private Sub ZusPolicz(ByVal Etap As Integer)
        Dim TmpDec As Decimal

        Select Case Etap
            Case 1
                PracZUS.PodstawaEmerytalnoRentowa = ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.Skl_zus_emery_rentowe)
                PracZUS.PodstawaChorobowa = ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.Skl_zdrowot_chorob_temp) + ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.Skl_zus_chorobowe)
                PracZUS.PodstawaWypadkowa = ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.Skl_zus_wypadkowe_temp) + ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.Skl_zus_chorobowe)
                PracZUS.PodstawaFPiFGSP = ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.Skl_FP_FGSP)
                ' An owner's components (group 7) hold no FP base, so his FP is charged on his pension
                ' base, like his other social contributions.
                If Pracownik.Pracodawca Then PracZUS.PodstawaFPiFGSP = PracZUS.PodstawaEmerytalnoRentowa

                ' Pension, disability and sickness count when either the mandatory or the
                ' voluntary field is set. Accident, FP and FGSP use only the mandatory field.
                PracZUS.PoliczEmerytalna = Not ((Pracownik.Field("UbezpSpol_EMER", False) = False) And (Pracownik.Field("UbezpSpolDobr_EMER", False) = False))
                PracZUS.PoliczRentowa = Not ((Pracownik.Field("UbezpSpol_RENT", False) = False) And (Pracownik.Field("UbezpSpolDobr_RENT", False) = False))
                PracZUS.PoliczChorobowa = Not ((Pracownik.Field("UbezpSpol_CHOR", False) = False) And (Pracownik.Field("UbezpSpolDobr_CHOR", False) = False))
                PracZUS.PoliczWypadkowa = Pracownik.Field("UbezpSpol_WYPAD", False)
                PracZUS.PoliczFP = Pracownik.Field("ubezpspol_fp", False)
                PracZUS.PoliczFGSP = Pracownik.Field("ubezpspol_fgsp", False)
                PlaceLogic.ZusPolicz(Pracownik, _currentOkres, PracZUS, 1)

            Case 2
                PracZUS.PoliczZdrowotna = True
                PlaceLogic.ZusPolicz(Pracownik, _currentOkres, PracZUS, 2)

            Case 3
                TmpDec = ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.Wynikowe_na_konto_zusowe_roznica)
                PlaceLogic.ZusPolicz(Pracownik, _currentOkres, PracZUS, 3, TmpDec)
        End Select
    End Sub

    Private Function GetRataKredyt(ByVal Typ As Long) As Decimal
        'typy: 0- rata stala -> samo potracenia z podwyzszeniem stanu o roznice ktora jest potracona o jaka jest w systemie
        '      1- rata zmienna
        Dim wynik, zapis, zapisAll As Decimal
        Dim SQL As String
        Dim structPozycz As Place.strucPozyczki
        Dim mTable As DataTable
        Dim mRow As DataRow

        ' Instalments are booked only on the first payout of a period. Other payouts, and
        ' employees with no pl_pozycz row, get 0, and only the first row is used.
        If _currentOkres.WyplataNumer <> 1 Then Exit Function
        SQL = "SELECT * FROM pl_pozycz WHERE prac_id=" & Pracownik.ID
        mTable = ADONET.GetQuery(GetConnectionString, SQL)
        If Not ADONET.IsRecord(mTable) Then Exit Function
        mRow = mTable.Rows(0)

        Select Case Typ
            Case 0
                zapis = 0
                zapisAll = ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.Skl_kredyt_stala)
                ' The fixed instalment applies for Tryb 1 or 3, from the start month onward: an
                ' earlier year, or the same year with a start month not after the current month.
                If (mRow.Item("Tryb") = 1 Or mRow.Item("Tryb") = 3) AndAlso ((mRow.Item("roks_o") = _currentOkres.Rok And mRow.Item("miess_o") <= _currentOkres.Miesiac) Or mRow.Item("roks_o") < _currentOkres.Rok) Then
                    zapis = CDec(mRow.Item("rata_o"))
                    ' The balance grows by the instalment minus the amount already calculated as a
                    ' component, stored negative as a deduction. Example: rata_o 300 against a
                    ' component of -250 adds 50 to stan_o. The full instalment is returned either way.
                    SQL = "UPDATE pl_pozycz SET stan_o=stan_o+" & ToDBNumeric(zapis + zapisAll)
                    SQL += " WHERE prac_id=" & Pracownik.ID
                    ADONET.ExecuteQuery(GetConnectionString, SQL)
                    wynik = zapis
                End If
            Case 1
                zapis = 0
                zapisAll = ObliczonyGetWartosc(Place.enSkladnikiTraktujJako.Skl_kredyt)
                ' The variable instalment applies for Tryb 2 or 3, under the same start rule as
                ' the fixed one.
                If (mRow.Item("Tryb") = 2 Or mRow.Item("Tryb") = 3) AndAlso ((mRow.Item("roks") = _currentOkres.Rok And mRow.Item("miess") <= _currentOkres.Miesiac) Or mRow.Item("roks") < _currentOkres.Rok) Then
                    zapis = CDec(mRow.Item("rata"))
                    SQL = "UPDATE pl_pozycz SET stan=stan+" & ToDBNumeric(zapis + zapisAll)
                    SQL += " WHERE prac_id=" & Pracownik.ID
                    ADONET.ExecuteQuery(GetConnectionString, SQL)
                    wynik = zapis
                End If
            Case 2
                ' Type 2 returns the loan amount only in its exact start month and year and writes
                ' nothing.
                If mRow.Item("Kredyt") <> 0 AndAlso (mRow.Item("miess") = _currentOkres.Miesiac And mRow.Item("roks") = _currentOkres.Rok) Then
                    wynik = CDec(mRow.Item("Kredyt"))
                End If
        End Select

        GetRataKredyt = wynik
    End Function


    Private Function SprCzyPrzekroczonyZUS(Optional ByVal Refresh As Boolean = True) As Boolean
        Dim tRet As Boolean = False
        If Pracownik.Field("PODST_ROCZNA_PRZEKROCZ", 0) > 0 Then
            tRet = True
        End If

        ' In the first ZUS month of a year the yearly limit flag is cleared in the database and
        ' reported as not exceeded. When Refresh is False the flag is only read.
        If Refresh AndAlso _currentOkres.ZusMiesiac = 1 AndAlso tRet Then
            tRet = False
            ADONET.ExecuteQuery(GetConnectionString, "UPDATE pracownicy SET PODST_ROCZNA_PRZEKROCZ=0 WHERE id=" & Pracownik.ID & ";")
        End If

        Return tRet
    End Function


End Class
