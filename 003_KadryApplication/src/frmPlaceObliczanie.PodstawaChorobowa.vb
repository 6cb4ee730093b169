' Computes the benefit bases for one employee and the current payroll period in the salary
' calculation form: the average monthly social-insurance base, the pension base under insurance
' code 1211, the daily pay bases for sickness and rehabilitation benefits, and a minimum-wage
' floor. The methods read shared form state (Pracownik, _currentOkres, _CurrentDate,
' _CurrentRok/_CurrentMies, PracNieobecnosci) and take sums of earlier payroll components from
' ObliczonyPopGetSuma. The daily sickness basis first offers to reuse a daily basis from up to
' three earlier periods. Otherwise it rebuilds the basis from a window of months, adds the amounts
' from GetSrednieWynChorobaUZ and GetSredniePonadMies, divides by 30 and passes the result through
' SprMinWynagrodzenie. Many steps stop for a message box or input box, so results depend on the
' user's answers.
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic

Partial Public Class frmPlaceObliczanie
    Inherits KadryApplication.Controls.BaseForm

#Region "Pola i właściwości"
#Region "Stałe dla bieżącego pracownika i bieżącego okresu"

    'Pracownik, który jest obecnie przeliczany
    'Zmienna przechowująca nieobecności w bieżącym miesiącu
#End Region

#End Region
#Region "Funkcje"
#Region "Obliczanie podstawy chorobowego, rehabilitacyjnego i emerytalnego"


    ''' <summary>
    ''' Returns the average monthly social-insurance base. It takes the sum of components with
    ''' traktuj_jako=54 and divides it by ZiluMiesLong when that is nonzero after the call; e.g.
    ''' 9000 over 3 months gives 3000.00. A zero result makes the user type the value. The result is
    ''' always rounded to 0.01.
    ''' </summary>
    Private Function GetSredniaMiesPodstZUS() As Decimal

        'Zmienne
        Dim ZiluMiesLong As Long
        Dim _RokSrednia As Integer
        Dim _MiesiacSrednia As Integer

        If True Then
            'przygotowanie do przeszukania bazy w poszukiwaniu średniej miesięcznej podstawy ubezp. społ. (lub pobranie tej wartości)
            _RokSrednia = _currentOkres.Rok
            _MiesiacSrednia = _currentOkres.Miesiac
            _MiesiacSrednia -= 1
            If _MiesiacSrednia = 0 Then
                _MiesiacSrednia = 1
                _RokSrednia -= 1
            End If
            ' ZiluMiesLong is passed in at 0, and the division below runs only if it is nonzero
            ' after this call.
            GetSredniaMiesPodstZUS = Me.ObliczonyPopGetSuma(Pracownik.ID, "placeskladniki.traktuj_jako=" & 54, Place.enSkladnikOkresySum.ile_mies_wstecz, 0, ZiluMiesLong, False)
            If ZiluMiesLong <> 0 Then
                GetSredniaMiesPodstZUS = Formating.Zaokr(GetSredniaMiesPodstZUS / ZiluMiesLong, 0.01)
            End If
            If GetSredniaMiesPodstZUS = 0 Then
                ' If the input box returns False, the result is forced back to 0 whatever was
                ' typed.
                If Not Utility.MyInputBox("Podaj wartość przeciętnej miesięcznej podstawy wymiaru składek na ubezp. społ.", GetSredniaMiesPodstZUS, "0", "Nie znaleziono płac w poprzednim miesiącu") Then
                    GetSredniaMiesPodstZUS = 0
                End If
            End If
        End If
        ' Rounds a second time so that a value typed by the user is also held to two decimals.
        GetSredniaMiesPodstZUS = Formating.Zaokr(GetSredniaMiesPodstZUS, 0.01)
    End Function
    ''' <summary>
    ''' Applies only to employees whose KodUbezpieczenia4 is "1211" and who have absences of type 12
    ''' or 13 in the current month; in every other case it returns 0. The stored constant and the
    ''' absence count go to PlaceLogic.PodstawaEmerytalnoRentowa1211Correct, which produces the
    ''' final amount.
    ''' </summary>
    Private Function PodstawaEmeryRentUrlopuWychowKod1211() As Decimal


        'Sprawdzanie: jeżeli jest kod 1211, to liczenie podstawy dla dni nieobecności z kodami 12 i 13
        If Me.Pracownik.KodUbezpieczenia4 = "1211" Then
            ' Counts absences of both types together; e.g. 10 and 5 give 15, which is passed on as
            ' the absence count.
            Dim TNieobecnosci As Integer = CzasPracyLogic.GetDecNB(Pracownik.ID, _CurrentRok, _CurrentMies, 12, "") + CzasPracyLogic.GetDecNB(Pracownik.ID, _CurrentRok, _CurrentMies, 13, "")
            If TNieobecnosci > 0 Then
                'Pobranie "Podstawy emerytalno rentowej dla urlopu wychowawczego"
                PodstawaEmeryRentUrlopuWychowKod1211 = StalaGetWartoscEx(Place.enStaleFinansowe.PodstawaEmErUrWychowzaOkPrawiePrz1)
                ' A missing constant only raises a critical message, and the calculation continues
                ' with 0 as the base.
                If PodstawaEmeryRentUrlopuWychowKod1211 = 0 Then
                    MsgBox("W bazie nie ma aktualnej zmiennej finansowej ‘Podstawa emerytalno rentowa dla wychowawczego’ – program nie może obliczyć składnika ‘Podstawa emeryt.-rent. dla urlopu wychow. - kod 1211", MsgBoxStyle.Critical, "Brak danych")
                End If
                'Wywołanie funkcji, która wyliczy kwotę końcową
                PodstawaEmeryRentUrlopuWychowKod1211 = PlaceLogic.PodstawaEmerytalnoRentowa1211Correct(Pracownik.ID, _CurrentRok, _CurrentMies, PodstawaEmeryRentUrlopuWychowKod1211, TNieobecnosci)


                ' Leaves with the computed value, skipping the reset to 0 below.
                Exit Function
            End If
        End If

        PodstawaEmeryRentUrlopuWychowKod1211 = 0

    End Function
    ''' <summary>
    ''' Returns the daily sickness basis. It returns 0 when the month has no sickness days or when
    ''' DniChoroby equals DniNieobecnosciRehab. An earlier daily basis of type 200, then one of type
    ''' 33, is offered for reuse first. If none is accepted, the basis is rebuilt from a window of
    ''' months and made daily, and every path ends with the minimum-wage check.
    ''' </summary>
    Private Function GetSrednieDzienneWynagrodzenie() As Decimal

        'Zmienne
        Dim _RokPrzesuniecie As Long
        Dim _MiesiacPrzesuniecie As Long
        Dim SrednieWynChorobaUZ As Decimal

        'Wyjściowa wartość metody
        GetSrednieDzienneWynagrodzenie = 0

        ' The same constant-driven choice of component type is repeated in
        ' GetSrednieDzienneWynagrodzenieRehab and GetSredniePonadMies, so all three use the same
        ' components only while they read the same constant.
        Dim _enTypSkladnikiChor As Place.enSkladnikiWedlugTypu
        'Wybór typu składników, z których liczona jest podstawa chorobowego
        If StalaGetWartoscEx(Place.enStaleFinansowe.LiczLiczyaverageNBarchive) = 0 Then
            _enTypSkladnikiChor = Place.enSkladnikiWedlugTypu.podstawa_chorobowych
        Else
            _enTypSkladnikiChor = Place.enSkladnikiWedlugTypu.chorobowe
        End If
        'Obliczanie -- Chorobowe  

        ' Jeżeli są naliczane jakiekolwiek dni choroby (inne niż rehabilitacja) to...
        If PracNieobecnosci.DniChoroby > 0 AndAlso PracNieobecnosci.DniChoroby <> PracNieobecnosci.DniNieobecnosciRehab Then

            GetSrednieDzienneWynagrodzenie = 0

            ' Pętla sprawdza 3 miesiące wstecz, czy istnieje w nich podstawa rehabilitacyjnego
            ' W przypadku znalezienia niezerowej podstawy wychodzi z pętli
            For _RokPrzesuniecie = 1 To 3
                ' _RokPrzesuniecie is the offset 1 to 3 passed as the look-back argument, and the
                ' message reports it as months ago. The first nonzero sum ends the loop whether
                ' the user accepts it or not, so a value rejected at offset 1 means offsets 2 and
                ' 3 are never tried.
                GetSrednieDzienneWynagrodzenie = PlaceLogic.ObliczonyPopGetSuma(Pracownik.ID, _currentOkres, "placeskladniki.traktuj_jako=" & 200, Place.enSkladnikOkresySum.ile_dni_wstecz, _RokPrzesuniecie, _MiesiacPrzesuniecie, False, _enTypSkladnikiChor, True, 0, Nothing, False)
                ' Jeżeli znajdzie podstawę, to czy jest OK ?
                If GetSrednieDzienneWynagrodzenie > 0 Then
                    ' Jest OK ?
                    If MsgBox("Pracownik: " & Pracownik.Name & vbCrLf & _
                            "Znaleziono podstawę (dzienną) do rehabilitacyjnego naliczoną " & _
                            CStr(_RokPrzesuniecie) & " miasiąc(e) temu, w wysokości: " & GetSrednieDzienneWynagrodzenie & "." & vbCrLf & _
                            vbCrLf & "Użyć tej podstawy", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Obliczanie podstawy") = MsgBoxResult.No Then
                        ' Jeżeli nie jest OK
                        GetSrednieDzienneWynagrodzenie = 0
                    End If
                    'Wyjście z pętli po znalezieniu podstawy
                    Exit For
                End If
            Next _RokPrzesuniecie

            'Sprawdzanie podstawy chorobowego

            If GetSrednieDzienneWynagrodzenie = 0 Then
                ' Pętla sprawdza 3 miesiące wstecz, czy istnieje w nich podstawa chorobowego
                ' W przypadku znalezienia niezerowej podstawy wychodzi z pętli
                For _RokPrzesuniecie = 1 To 3
                    ' Runs only when no type-200 basis was accepted. Found amounts are already
                    ' daily, so an accepted value skips the division by 30 further down.
                    GetSrednieDzienneWynagrodzenie = PlaceLogic.ObliczonyPopGetSuma(Pracownik.ID, _currentOkres, "placeskladniki.traktuj_jako=" & 33, Place.enSkladnikOkresySum.ile_dni_wstecz, _RokPrzesuniecie, _MiesiacPrzesuniecie, False, _enTypSkladnikiChor, True, 0, Nothing, False)
                    ' Jeżeli znajdzie podstawę, to czy jest OK ?
                    If GetSrednieDzienneWynagrodzenie > 0 Then
                        ' Jest OK ?
                        If MsgBox("Pracownik: " & Pracownik.Name & vbCrLf & _
                                "Znaleziono podstawę (dzienną) do chorobowego naliczoną " & _
                                CStr(_RokPrzesuniecie) & " miasiąc(e) temu, w wysokości: " & GetSrednieDzienneWynagrodzenie & "." & vbCrLf & _
                                vbCrLf & "Użyć tej podstawy [Tak] czy naliczyć podstawę od nowa [Nie].", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Obliczanie podstawy") = MsgBoxResult.No Then
                            ' Answering No drops the found basis, which sends the code into the
                            ' full recalculation below.
                            GetSrednieDzienneWynagrodzenie = 0
                        End If
                        'Wyjście z pętli po znalezieniu podstawy
                        Exit For
                    End If
                Next _RokPrzesuniecie
            End If


            If GetSrednieDzienneWynagrodzenie = 0 Then

                Dim _wstecz As Integer
                Dim _wsteczLast As Integer
                Dim NieBraneZzeWzgledu As Boolean

                ' _wstecz is the number of months back that the basis window covers, as returned
                ' by GetChoroboweLiczonezMies for this payout.
                _wstecz = PlaceLogic.GetChoroboweLiczonezMies(_CurrentDate, Pracownik.ID, _currentOkres.WyplataNumer)
                ' Sprawdzamy, czy w oknie liczenia podstawy nastąpiła zmiana etatu - pytamy czy uwzględnić tylko miesiące po zmianie.
                _wsteczLast = _wstecz
                Dim _dataZmianyGrup As Date
                ' Stays False only when a change of working time was found and the user chose to
                ' keep just the months after it; only when it is True is the first-month check
                ' below made.
                NieBraneZzeWzgledu = False
                ' _wsteczLast and _dataZmianyGrup are read after this call: the first as the
                ' shortened window if the user agrees, the second as the date shown in the
                ' question.
                If KadryLogic.JestZmianaEtatu(Pracownik.ID, _CurrentDate, _wsteczLast, _dataZmianyGrup) Then
                    If MsgBox("UWAGA - dla pracownika " & Pracownik.Name & " od " & _dataZmianyGrup.Month & "/" & _
                        _dataZmianyGrup.Year & " nastąpiła zmiana wymiaru etatu. " & _
                        "Czy do dalszego liczenia podstawy wynagrodzenia / zasiłku chorobowego uwzględnić tylko miesiące po zmianie etatu ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, _
                        "Średnie dzienne wynagrodzenie") = MsgBoxResult.Yes Then
                        _wstecz = _wsteczLast
                    Else
                        NieBraneZzeWzgledu = True
                    End If
                Else
                    NieBraneZzeWzgledu = True
                End If

                ' Jeżeli pierwszy miesiąc okna nie jest pełnym miesiącem ubezpieczenia, pytamy czy go uwzględnić

                If NieBraneZzeWzgledu AndAlso _
                     Not KadryLogic.JestPierwszyMiesiacPelnymOkresemUbezp(Pracownik.ID, _CurrentDate, _wsteczLast) Then
                    ' Answering No removes one month from the window, e.g. 3 becomes 2. No is the
                    ' default button here.
                    If MsgBox("UWAGA - dla pracownika " & Pracownik.Name & " zatrudnionego dnia " & Pracownik.DataZatrudnienia & ", " & _
                              "pierwszy miesiąc zatrudnienia nie jest PEŁNYM miesiącem kalendarzowym ubezpieczenia. Czy miesiąc ten uwzględnić do dalszego liczenia podstawy wynagrodzenia / zasiłku chorobowego ?", _
                              MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, _
                              "Średnie dzienne wynagrodzenie") = MsgBoxResult.No Then
                        _wstecz -= 1
                    End If
                End If
                ' After the calls below, the Count of HistDDChorob is the divisor that turns the
                ' summed amount into a monthly average. The collection is also handed to
                ' GetSrednieWynChorobaUZ.
                Dim HistDDChorob As New Collection
                ' The two calls differ only in the argument 1 or 0, chosen by
                ' ChoroboweStartPopMies.
                If PracNieobecnosci.ChoroboweStartPopMies Then
                    GetSrednieDzienneWynagrodzenie = PlaceLogic.ObliczonyPopGetSuma(Pracownik.ID, _currentOkres, "placeskladniki.traktuj_jako=" & 24, Place.enSkladnikOkresySum.ile_dni_wstecz, _wstecz, _MiesiacPrzesuniecie, False, _enTypSkladnikiChor, True, 1, HistDDChorob, False)
                Else
                    GetSrednieDzienneWynagrodzenie = PlaceLogic.ObliczonyPopGetSuma(Pracownik.ID, _currentOkres, "placeskladniki.traktuj_jako=" & 24, Place.enSkladnikOkresySum.ile_dni_wstecz, _wstecz, _MiesiacPrzesuniecie, False, _enTypSkladnikiChor, True, 0, HistDDChorob, False)
                End If

                ' Passes a span that starts _wstecz months before the current month and ends at
                ' the previous month, all within the current period's year.
                SrednieWynChorobaUZ = GetSrednieWynChorobaUZ(_currentOkres.Rok, _currentOkres.Miesiac - _wstecz, _currentOkres.Miesiac - 1, _wstecz, HistDDChorob)

                GetSrednieDzienneWynagrodzenie += SrednieWynChorobaUZ
                If HistDDChorob.Count > 0 Then ' Dzielenie przez HistDDChorob.Count
                    ' E.g. 12000 summed over 3 entries gives a monthly average of 4000.
                    GetSrednieDzienneWynagrodzenie = GetSrednieDzienneWynagrodzenie / HistDDChorob.Count
                End If

                If _wstecz > 0 Then
                    ' GetSredniePonadMies divides by its argument, so it is called only for a
                    ' non-empty window.
                    GetSrednieDzienneWynagrodzenie += GetSredniePonadMies(_wstecz)
                End If

                ' An empty window forces manual entry even when a nonzero sum was found. The value
                ' asked for is monthly.
                If GetSrednieDzienneWynagrodzenie = 0 Or _wstecz = 0 Then
                    'Poproszenie o ręczne podanie kwoty podstawy 
                    Utility.MyInputBox("Podaj średnie miesięczne wynagrodzenie (na potrzeby chorobowego)", GetSrednieDzienneWynagrodzenie, "0", "Nie znaleziono średniego wynagrodzenia.")
                End If

                ' Converts the monthly amount to a daily one with a fixed 30-day month; e.g. 4000
                ' gives about 133.33.
                GetSrednieDzienneWynagrodzenie = GetSrednieDzienneWynagrodzenie / 30

            End If

            ' Runs for both reused and rebuilt bases. Passing True enables the 80% first-year
            ' question in SprMinWynagrodzenie.
            GetSrednieDzienneWynagrodzenie = SprMinWynagrodzenie(GetSrednieDzienneWynagrodzenie, "Średnie dzienne wynagrodzenie na potrzeby chorobowego", True)

        End If

    End Function
    ''' <summary>
    ''' Returns the daily rehabilitation basis when the month has rehabilitation days, and 0
    ''' otherwise. Unlike the sickness version, it takes found bases without asking. It scales a
    ''' type-33 sickness basis by Procent_srednich_na_rehabilitacje and never rebuilds the basis
    ''' from a window of months.
    ''' </summary>
    Private Function GetSrednieDzienneWynagrodzenieRehab() As Decimal

        'Zmienne
        Dim _RokPrzesuniecie As Long
        Dim _MiesiacPrzesuniecie As Long
        Dim _procGetSrRehab As Decimal

        'Wyjściowa wartość metody
        GetSrednieDzienneWynagrodzenieRehab = 0

        Dim _enTypSkladnikiChor As Place.enSkladnikiWedlugTypu
        'Wybór typu składników, z których liczona jest podstawa chorobowego
        If StalaGetWartoscEx(Place.enStaleFinansowe.LiczLiczyaverageNBarchive) = 0 Then
            _enTypSkladnikiChor = Place.enSkladnikiWedlugTypu.podstawa_chorobowych
        Else
            _enTypSkladnikiChor = Place.enSkladnikiWedlugTypu.chorobowe
        End If

        ' Jeżeli naliczane są jakiekolwiek dni rehabilitacji to...

        If PracNieobecnosci.DniNieobecnosciRehab > 0 Then

            GetSrednieDzienneWynagrodzenieRehab = 0

            ' Pętla sprawdza 3 miesiące wstecz, czy istnieje w nich podstawa rehabilitacyjnego
            For _RokPrzesuniecie = 1 To 3
                ' Uses the first nonzero type-200 amount within offsets 1 to 3 as it is.
                GetSrednieDzienneWynagrodzenieRehab = PlaceLogic.ObliczonyPopGetSuma(Pracownik.ID, _currentOkres, "placeskladniki.traktuj_jako=" & 200, Place.enSkladnikOkresySum.ile_dni_wstecz, _RokPrzesuniecie, _MiesiacPrzesuniecie, False, _enTypSkladnikiChor, True, 0, Nothing, False)
                If GetSrednieDzienneWynagrodzenieRehab > 0 Then
                    Exit For
                End If
            Next _RokPrzesuniecie

            If GetSrednieDzienneWynagrodzenieRehab = 0 Then
                ' Pętla sprawdza 3 miesiące wstecz, czy istnieje w nich podstawa chorobowego
                For _RokPrzesuniecie = 1 To 3
                    GetSrednieDzienneWynagrodzenieRehab = PlaceLogic.ObliczonyPopGetSuma(Pracownik.ID, _currentOkres, "placeskladniki.traktuj_jako=" & 33, Place.enSkladnikOkresySum.ile_dni_wstecz, _RokPrzesuniecie, _MiesiacPrzesuniecie, False, _enTypSkladnikiChor, True, 0, Nothing, False)
                    If GetSrednieDzienneWynagrodzenieRehab > 0 Then
                        _procGetSrRehab = StalaGetWartoscEx(Place.enStaleFinansowe.Procent_srednich_na_rehabilitacje)
                        ' The percentage is applied only when it is above 100, so any value up to
                        ' 100 leaves the basis unchanged; e.g. 100.00 with 120 gives 120.00.
                        If _procGetSrRehab > 100 Then
                            GetSrednieDzienneWynagrodzenieRehab = (GetSrednieDzienneWynagrodzenieRehab * _procGetSrRehab) / 100
                        End If
                        Exit For
                    End If
                Next _RokPrzesuniecie


            End If

            ' Podstawa dzienna na rehab nie została znaleziona ?
            If GetSrednieDzienneWynagrodzenieRehab = 0 Then
                'Poproszenie o ręczne podanie kwoty podstawy 
                Utility.MyInputBox("Podaj średnie miesięczne wynagrodzenie (na potrzeby rehabilitacyjnego)", GetSrednieDzienneWynagrodzenieRehab, "0", "Nie znaleziono dziennej podstawy rehabilitacyjnej i chorobowej.")
                ' The typed amount is monthly, so it is divided by 30, and a zero entry stays 0.
                GetSrednieDzienneWynagrodzenieRehab = GetSrednieDzienneWynagrodzenieRehab / 30
            End If

            ' Passing False skips the 80% first-year question, so the floor is the full minimum
            ' wage reduced by the deduction fraction.
            GetSrednieDzienneWynagrodzenieRehab = SprMinWynagrodzenie(GetSrednieDzienneWynagrodzenieRehab, "Średnie dzienne wynagrodzenie dla świadczenia rehabilitacyjnego", False)
        End If

    End Function

    ''' <summary>
    ''' Returns the monthly share of paid-sickness components (srd_chor_typ=2 and DOD_SRDDCHOROBA=1)
    ''' summed over ZiluMies months back. The share is reduced by the same deduction fraction used
    ''' for the minimum wage and rounded to 0.01, and the caller adds it to the monthly average
    ''' before dividing by 30.
    ''' </summary>
    Private Function GetSredniePonadMies(ByVal ZiluMies As Integer) As Decimal

        'Zmienne
        Dim zmiennaPopProcent As Decimal
        Dim Ile As Integer
        Dim _options As Place.enSkladnikiWedlugTypu

        If StalaGetWartoscEx(Place.enStaleFinansowe.LiczLiczyaverageNBarchive) = 0 Then
            _options = Place.enSkladnikiWedlugTypu.podstawa_chorobowych
        Else
            _options = Place.enSkladnikiWedlugTypu.chorobowe
        End If

        'Obliczanie -- zasiłek chorobowy
        zmiennaPopProcent = PlaceLogic.GetChoroboweObnizanieProcent(_currentOkres.WyplataRok, _currentOkres.WyplataMiesiac, Pracownik.ID, _currentOkres.ID)

        'Pobranie z bazy płatnego chorobowego
        GetSredniePonadMies = PlaceLogic.ObliczonyPopGetSuma(Pracownik.ID, _currentOkres, "placeskladniki.srd_chor_typ=2 and placeskladniki.DOD_SRDDCHOROBA=1", Place.enSkladnikOkresySum.ile_dni_wstecz, ZiluMies, Ile, False, _options, True, 0, Nothing, False)

        ' Needs ZiluMies other than 0, since Decimal division by zero throws; the caller ensures
        ' this by checking _wstecz > 0. E.g. 600 over 3 months gives 200, and a fraction of 0.1
        ' then leaves 180.00.
        GetSredniePonadMies /= ZiluMies
        ' obniżenie o procent
        GetSredniePonadMies = GetSredniePonadMies - (GetSredniePonadMies * zmiennaPopProcent)

        'Zaokrąglenie
        GetSredniePonadMies = Formating.Zaokr(GetSredniePonadMies, 0.01)
    End Function

    ''' <summary>
    ''' Sprawdzenie czy kwota jest niższa niż minimalne wynagrodzenie, przeliczone na dniówkę i dostosowane do wymiaru czasu pracy.
    ''' </summary>
    ''' <param name="Kwota">Dzienna kwota do sprawdzenia.</param>
    ''' <param name="NazwaSkladnika">Jest to nazwa skladnika, używana tylko do komunikatów.</param>
    ''' <param name="CHorobowe">Czy kwota dotyczy chorobowego (sprawdzanie 80% w pierwszym roku pracy).</param>
    Private Function SprMinWynagrodzenie(ByVal Kwota As Decimal, ByVal NazwaSkladnika As String, Optional ByVal CHorobowe As Boolean = False) As Decimal

        ' Holds the minimum wage that becomes the floor Kwota is compared against.
        ' MinWynagrodzenie is a separate full-rate copy, used only to decide whether the 80%
        ' question is asked.
        Dim SprMinWynagrodzeniebezProc As Decimal
        Dim MinWynagrodzenie As Decimal

        'Jeżeli choroba, to sprawdzanie 80% 
        'Sprawdzanie daty zatrudnienia
        Dim Procent As Decimal
        Dim DataZatrClaster12MiesTemp As Date
        Dim DataZatrLogic12Mies As Date 'data pierwszego zatrudnienia z Historii zatrudnień
        Dim Text As String
        Dim Wiek80proc As Boolean = False

        ' Procent works as a fraction: an amount x becomes x - x * Procent.
        Procent = PlaceLogic.GetChoroboweObnizanieProcent(_currentOkres.WyplataRok, _currentOkres.WyplataMiesiac, Pracownik.ID, _currentOkres.ID)

        'Pobranie kwoty minimalnego wynagrodzenia
        If True Then

            SprMinWynagrodzeniebezProc = StalaGetWartoscEx(Place.enStaleFinansowe.MinWRchor)
            MinWynagrodzenie = SprMinWynagrodzeniebezProc

            ' E.g. a minimum of 3000, a fraction of 0.1 and a WymiarEtatu of 1 give 2700 / 30 =
            ' 90.0000 per day. A half-time WymiarEtatu of 0.5 halves this.
            MinWynagrodzenie = MinWynagrodzenie - (MinWynagrodzenie * Procent)

            'Dzielenie przez 30 dni miesiąca i zaokrąglanie do 4 miejsc po przecinku
            MinWynagrodzenie = Formating.Zaokr(MinWynagrodzenie * Pracownik.WymiarEtatu / 30, 0.0001)

        End If


        'Sprawdzanie daty zatrudnienia pracownika
        If CHorobowe AndAlso Kwota < MinWynagrodzenie Then

            ' The cutoff is the first day of the current month minus 12 months. Hire or
            ' first-history dates on or after it count as the first year of work.
            DataZatrClaster12MiesTemp = DateSerial(_CurrentDate.Year, _CurrentDate.Month, 1)
            DataZatrClaster12MiesTemp = DataZatrClaster12MiesTemp.AddMonths(-12)

            Text = "Na podstawie Daty zatrudnienia i Historii Zatrudnienia pracownika: " & Pracownik.Name & ", " & _
                            "program wykrył że jest to prawdopodobnie 1 rok pracy pracownika." & vbCrLf & _
                            "W związku z tym, czy przy obliczaniu minimalnej podstawy zasiłki chorobowego uwzględnić kwotę wynikającą z 80% minimalnego wynagrodzenia?"

            If Pracownik.DataZatrudnienia >= DataZatrClaster12MiesTemp Then
                DataZatrLogic12Mies = KadryLogic.HistoriaZatrudnieniaFirstDate(Pracownik.ID)

                ' Comparing a Date with Nothing compares it with the default Date. This branch
                ' therefore runs when the history gives a real date, and with no history the
                ' question rests on the hire date alone.
                If DataZatrLogic12Mies <> Nothing Then
                    'Pierwsze zatrudnienie w ciągu ostatnich 12 miesięcy - pierwszy rok pracy
                    If DataZatrLogic12Mies >= DataZatrClaster12MiesTemp Then

                        If MsgBox(Text, MsgBoxStyle.YesNo, "Sprawdzanie minimalnego wynagrodzenia") = MsgBoxResult.Yes Then
                            Wiek80proc = True
                        End If
                    End If
                Else
                    'Brak historii zatrudnienia
                    If MsgBox(Text, MsgBoxStyle.YesNo, "Sprawdzanie minimalnego wynagrodzenia") = MsgBoxResult.Yes Then
                        Wiek80proc = True
                    End If
                End If
            End If
        End If

        If Wiek80proc Then
            ' E.g. 3000 becomes 2400 before the deduction and the conversion to a daily amount.
            SprMinWynagrodzeniebezProc = CDec(SprMinWynagrodzeniebezProc * 0.8)
        End If


        SprMinWynagrodzeniebezProc = SprMinWynagrodzeniebezProc - (SprMinWynagrodzeniebezProc * Procent)

        SprMinWynagrodzeniebezProc = Formating.Zaokr(SprMinWynagrodzeniebezProc * Pracownik.WymiarEtatu / 30, 0.0001)

        ' Kwota is raised only when the user agrees; otherwise it is returned unchanged even when
        ' it is below the floor.
        If Kwota < SprMinWynagrodzeniebezProc Then
            Dim Temp As String
            Temp = "'" & NazwaSkladnika & "' jest niższe niż wartość wynikająca z "
            If Wiek80proc Then
                Temp &= "80% "
            End If
            Temp &= "minimalnego (dziennego) wynagrodzenia (" & SprMinWynagrodzeniebezProc & ")." & vbCrLf & _
             "Czy wyrównać do tej wartości."
            If MsgBox(Temp, MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Wyrównanie minimalnego chorobowego") = MsgBoxResult.Yes Then
                Kwota = SprMinWynagrodzeniebezProc
            End If

        End If

        Return Kwota

    End Function

    ''' <summary>
    ''' Returns True when a dec_typ=3 absence paid in the current period starts on the day after the
    ''' latest such absence paid in the previous period ends. E.g. an end on 31 January and a start
    ''' on 1 February give True.
    ''' </summary>
    Private Function SprCzyUrlopNaPrzelomie() As Boolean
        Dim Temp As String
        Dim dataOdDo(1) As Date
        Dim I As Long
        Dim _Rok As Integer, _miesiac As Integer

        _Rok = _currentOkres.Rok
        _miesiac = _currentOkres.Miesiac


        Temp = "SELECT * FROM nieobecnosci WHERE "
        Temp &= " prac_id=" & Pracownik.ID & " and "
        Temp &= "dec_typ=3 and platna_rok="
        For I = 0 To 1
            _miesiac -= I
            If _miesiac = 0 Then
                _miesiac = 12
                _Rok -= 1
            End If
            Dim ts As DataTable
            Dim Zapytanie As String = Temp & _Rok & " and platna_mies=" & _miesiac
            Zapytanie &= " ORDER BY data_"
            ' Sorting this way makes the first row the earliest start in the current month and the
            ' latest end in the previous month.
            If I = 0 Then
                Zapytanie &= "od ASC"
            Else
                Zapytanie &= "do DESC"
            End If
            ts = ADONET.GetQuery(GetConnectionString(), Zapytanie, False, "ADO.NET")

            ' If a month has no rows, the loop stops and the unfilled element keeps the default
            ' Date, so the comparison below gives False.
            If ADONET.IsRecord(ts) = False Then Exit For
            If I = 0 Then
                dataOdDo(I) = ts.Rows(0).Item("data_od")
            Else
                dataOdDo(I) = ts.Rows(0).Item("data_do")
            End If
        Next
        If dataOdDo(1).AddDays(1) = dataOdDo(0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' When the employee has a paid absence of type nbtyp in the current month, the user is asked
    ''' for the amount of SkladnikName starting from 0. The result is whatever MyInputBox leaves in
    ''' the return variable; otherwise it returns 0.
    ''' </summary>
    Private Function SprGetWyrownanie(ByVal SkladnikName As String, ByVal nbtyp As CzasPracy.enNieobecnosciTypy) As Decimal

        If CzasPracyLogic.NieobecnosciwMiesiacuPlatnaIS(Pracownik.ID, _currentOkres.Rok, _currentOkres.Miesiac, nbtyp) Then

            SprGetWyrownanie = 0
            Utility.MyInputBox("Podaj wartość skladnika: " & SkladnikName, SprGetWyrownanie, "0", "Wyrównanie zasłków")

        Else : Return 0

        End If

    End Function

#End Region
#End Region

End Class
