' Calculates monthly pay components for every employee in the list and stores each result per
' employee, component and current period. ObliczPlace drives the run: an optional first pass with
' employee ID 0 computes the shared components, then each employee gets attendance and absence
' data, a component definition list and a value for each component. Each value is derived through
' system calculation, a fixed number or a formula, then reduced for sickness and leave, rounded
' and signed. ZapiszSkladnik writes each value. The TemporaryObliczone helpers keep an in-memory
' hashtable of values keyed by treat-as code, which is reset before each employee.
Imports Lanlerix.Common
Imports Lanlerix.Common.ADONET
Imports Lanlerix.Common.Formating
Imports Lanlerix.Common.Utility
Imports Lanlerix.Kadry.Logic.Log.enOperationID
Imports Lanlerix.Kadry.Logic.Place
Imports Lanlerix.Kadry.Logic.Kadry
Imports Lanlerix.Kadry.Logic.enTypWyboruOsoby
Imports Lanlerix.Kadry.Logic.CzasPracy

Partial Public Class frmPlaceObliczanie
    Inherits KadryApplication.Controls.BaseForm

#Region "Variables"

#End Region

    Private Sub ObliczPlace()
        Dim ilePrac, Popczas, TimeUpdate, i As Long
        Dim dsSkladniki As DataTable
        Dim row As DataRow

        Dim szSkladnik As structSkladnik
        Dim tmp_str As String
        Dim tmp_dec, ObliczonaDecimal, DniDoZmniejszenia As Decimal
        Dim tmp_objp As Object
        Dim Uprawniony As Boolean

        ' Nothing is reset or computed when the licence check fails; the cursor and run flags are
        ' left as they were.
        If SprawdzLicencje() = False Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The checked indices are copied into a new ArrayList first because unchecking items
        ' changes the live CheckedIndices collection while it is being looped over.
        For Each i In New ArrayList(PracList.CheckedIndices)
            PracList.SetItemChecked(i, False)
        Next
        PracList.SetItemChecked(0, False)

        ' Zasady obliczeń
        'Ogólnie obliczenia nazwisko po nazwisku w firmach w kolejności pracodawcy
        '	Czyli pracodawcy uszeregowani wg NIP, wiec wyped dostanie obliczenia jako pierwszy, jako jedyny
        '	odda sumę dla ZUS dane do E-deklaracji itp....
        'Obecność
        '	* DziennikObecnosci
        'Nieobecnosci
        '	* Nieobecnosc
        '	* ChorobaZawod

        ilePrac = PracList.Items.Count
        Dim OstLiczonyPrac As Long = 0
        ' The overall bar counts employees only, so the pass at index -1 leaves it at 0.
        pbAll.Maximum = ilePrac : pbAll.Value = 0

        KalendarzeClear()
        OddelegowanieZaGranice = False 'Na razie test 2012-01-06

        ' Tworzymy dane do obliczania ubezpieczeń oraz podatków (ZUS | IND)
        Dim PracPodstawaMax As Decimal = StalaGetWartoscEx(enStaleFinansowe.PodstawaMaksymalna)

        ' Sprawdzamy czy nie brak nam stałej finansowej 'Podstawa maksymalna'
        If PracPodstawaMax = 0 Then
            ' A zero maximum base only warns; answering No continues with PracPodstawaMax = 0,
            ' which the annual-base check below then compares against.
            If (MsgBox("Program nie posiada aktualnej zmiennej 'Podstawa maksymalna' dot. ZUS, sprawdź dostępność aktualnej wersji programu. Czy przerwać obliczanie płac?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation) = MsgBoxResult.Yes) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        'Zaczynamy liczenie
        Dim PracMin As Integer
        ' Index -1 is a pass with employee ID 0, whose components are stored under prac_id 0 (the
        ' rows counted by PlaceStaleIsCount); choosing option 2 skips that pass and starts with
        ' the first listed employee.
        If Me.lstObliczStale.SelectedIndex = 2 Then
            PracMin = 0
        Else
            PracMin = -1
        End If

        Me.lblTime.Text = "Przewidywany pozostały czas: trwa kalkulacja ..." : Me.lblTime.Refresh()

        For iprac As Integer = PracMin To ilePrac - 1

            Popczas = System.DateTime.Now.Ticks
            lblSkladnik.Text = "Inicjalizacja danych" : lblSkladnik.Refresh()

            pbPrac.Maximum = 120 : pbPrac.Value = 1

            ' ReInicjalizacja pliku globalnego pracownika zerujemy jego zmienne wewnętrzne
            ' Z modułu liczenie przekazywany jest status, czasami liczony, mały folder lub duży folder.
            '
            Uprawniony = False
            ' Uprawniony set to True means the employee is skipped and control jumps to Nastepny,
            ' so no components are computed or saved for them.
            If iprac = -1 Then
                tmp_objp = 0
                Pracownik = New cPracownik(tmp_objp)
            Else
                PracList.SetItemChecked(iprac, True)
                ' Scrolling only every 20th row keeps the current employee visible without moving
                ' the list on each step.
                If ((iprac Mod 20) = 0) Then
                    PracList.TopIndex = iprac
                End If
                PracList.Refresh()
                tmp_objp = PracList.Items.Item(iprac).item(0)

                ' Inicjalizacje danych na ten moment ( Pracownik | Okres | ListaWyplat etc. )
                KadryLogic.StazOblicz(tmp_objp, _CurrentDate)

                Pracownik = New cPracownik(tmp_objp)

                ' An employee not employed in the current month is reported and skipped.
                If Not Pracownik.JestZatrudniony(_CurrentMies, _CurrentRok) Then
                    MsgBox(Pracownik.JestZatrudnionyMSG, MsgBoxStyle.Critical, "Obliczanie plac")
                    Uprawniony = True
                End If
                'Sprawdza czy dany pracownik nie przekroczył podstawy roicznej
                If Pracownik.Field("PODST_ROCZNA_PRZEKROCZ", 0) = 2 Then
                    ' The previous periods' ZUS-type sum for this treat-as code, minus the value
                    ' already stored in the current period, should equal the maximum base when the
                    ' field is 2; on a mismatch the user chooses whether to skip the employee.
                    ObliczonaDecimal = ObliczonyPopGetSumaWgZUS(Pracownik.ID, "traktuj_jako=" & enSkladnikiTraktujJako.PodstawaEmerPlndoPrzeniesienia)
                    ObliczonaDecimal = ObliczonaDecimal - PlaceLogic.ObliczonyGetWartosc(Pracownik.ID, _currentOkres.ID, enSkladnikiTraktujJako.PodstawaEmerPlndoPrzeniesienia)

                    If ObliczonaDecimal <> PracPodstawaMax Then
                        tmp_str = "Pracownik ma włączone przekroczenie maksymalnej rocznej podstawy ZUS (emerytalno-rentowej)." & vbNewLine
                        tmp_str &= " Zgodnie z danymi zapisanymi o tej podstawie nie jest to prawidłowe. Sprawdź: " & vbNewLine
                        tmp_str &= "1) zaznaczenie w Menu: Kadry / Dane pracowników ZUS / zakładka 'Inne'; " & vbNewLine
                        tmp_str &= "2) wartość obliczonej wcześniej 'Podstawy emerytalno-rentowej ZUS', albo " & vbNewLine
                        tmp_str &= "3) zmiennej finansowej o nazwie 'Podstawa maksymalna'." & vbNewLine & vbNewLine
                        tmp_str &= "Czy przerwać liczenie płac dla pracownika?"

                        If MsgBox(tmp_str, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            Uprawniony = True
                        End If
                    End If
                End If

                If Not Uprawniony Then

                    ' Attendance and absence are loaded once per employee and shared through
                    ' PracObecnosci and PracNieobecnosci by the reduction steps below and by
                    ' ObliczSystemowy.
                    PracObecnosci = CzasPracyLogic.ObecnoscGet(tmp_objp, _CurrentMies, _CurrentRok)
                    PracNieobecnosci = CzasPracyLogic.NieobecnosciObliczenioweGet(tmp_objp, _CurrentMies, _CurrentRok, SystemGodzinowy, False)
                    PracNieobecnosciWyrownaniaSa = CzasPracyLogic.NiebecnosciWyrownaniawMiesiacuIS(tmp_objp, _CurrentRok, _CurrentMies)

                    ' With no worked days and leave plus sickness short of the working days, the
                    ' user enters worked days. The suggestion is working days minus absence days.
                    ' Hours are days * 8 * the post fraction, e.g. 20 * 8 * 0.5 = 80, and are
                    ' saved for the month; Cancel or an empty answer saves nothing.
                    If PracObecnosci.DniPrzepracowane = 0.0 Then
                        If (PracNieobecnosci.DniUrlopu + PracNieobecnosci.DniChoroby) < Kalendarz(Pracownik.ID).DniRobocze Then
                            If MyInputBox("Pracownik: " & Pracownik.Name & vbNewLine & "Nie znaleziono dni przepracowanych." & vbNewLine & "Możesz je wprowadzić teraz: ", DniDoZmniejszenia, Kalendarz(Pracownik.ID).DniRobocze - PracNieobecnosci.DniNieobecnosciRobocze, "Wprowadź liczbę dni przepracowanych") Then
                                PracObecnosci.DniPrzepracowane = DniDoZmniejszenia
                                PracObecnosci.GodzinyRazem = DniDoZmniejszenia * 8 * Pracownik.WymiarEtatu
                                PracObecnosci.GodzinyNormalne = DniDoZmniejszenia * 8 * Pracownik.WymiarEtatu
                                CzasPracyLogic.ObecnoscSetInMonth(Jeden, tmp_objp, _CurrentRok, _CurrentMies, PracObecnosci)
                            End If
                        End If
                    End If

                    ' In the hourly system both records are converted after any hand-entered days
                    ' are saved, so the saved month keeps the entered values.
                    If SystemGodzinowy Then
                        PracNieobecnosci.ConvertFromSystemGodzinowy()
                        PracObecnosci.ConvertFromSystemGodzinowy()
                    End If
                    PracZUS.Clear()
                End If

            End If

            If Uprawniony = True Then
                GoTo Nastepny
            End If

            ' Only real employees are logged; the pass with ID 0 writes no log entry.
            If Pracownik.ID Then
                LogWrite(Lanlerix.Kadry.Logic.Log.enOperationID.ObliczPlace,
                                 Pracownik.Name & "; " &
                                 fMain.DateTimePicker1.Value.Year & "-" & fMain.DateTimePicker1.Value.Month
                                 )
            End If

            'Inicjalizacja
            TemporaryObliczoneClear()

            lblSkladnik.Text = "Przygotowanie listy składników" : lblSkladnik.Refresh()
            pbPrac.Value = 10


            ' Component levels in the lists are zero-based while the definition query takes levels
            ' from 1, hence the +1 on both bounds.
            If Pracownik.ID = 0 Then
                dsSkladniki = PlaceLogic.PlaceObliczGetDefinicja(0, enPracodawcaTyp.PracodawcaNieokreslony, _currentOkres, Me.lstPoziomOd.SelectedIndex + 1, Me.lstPoziomDo.SelectedIndex + 1)
            Else
                Dim TmpPodmiotID As enPracodawcaTyp

                ' Domyślnie obliczamy tego, którego mamy jako główny podmiot
                TmpPodmiotID = Pracownik.PracodawcaTyp

                ' Przypadek brany pod uwagę to jest praca na kilku etatach
                ' W którym przypadku
                If Pracownik.PracownikTyp = enPracownikTyp.EtatDodatkowy Then
                    ' Otóż dla etatu dodatkowego bierzemy jako domyślny SposPlacyPracTyp = enEtat
                    TmpPodmiotID = enPracodawcaTyp.Etat
                End If

                ' An additional post is always computed with the Etat employer type, whatever the
                ' employee's main employer type is.
                dsSkladniki = PlaceLogic.PlaceObliczGetDefinicja(Pracownik.ID, TmpPodmiotID, _currentOkres, Me.lstPoziomOd.SelectedIndex + 1, Me.lstPoziomDo.SelectedIndex + 1)
            End If
            If Not dsSkladniki Is Nothing Then
                ' The bar starts at 20 and moves by one per row, so it ends exactly at its maximum
                ' of rows + 20.
                pbPrac.Maximum = dsSkladniki.Rows.Count + 20
                pbPrac.Value = 20
                For Each row In dsSkladniki.Rows

                    szSkladnik.ID = row("id")
                    szSkladnik.Nazwa = row("nazwa")
                    szSkladnik.Poziom = row("poziom")
                    tmp_dec = 0

                    lblSkladnik.Text = "Liczę składnik: " & szSkladnik.Nazwa
                    lblSkladnik.Refresh()
                    pbPrac.Value += 1

                    ' For system-calculated components the value comes from ObliczSystemowy and
                    ' the reductions, rounding and sign below are not applied here; the save still
                    ' follows.
                    If row("OBLICZANY_PROG") = True Then
                        'Obliczanie składników 
                        ObliczSystemowy(row, szSkladnik)
                    Else
                        ' A null WARTOSC becomes -1, which is reported as a missing value and
                        ' saved as 0; any other number is used as is, and non-numeric text is
                        ' evaluated as a formula in the current employee and period context.
                        tmp_str = CorrectNull(row.Item("WARTOSC"), -1)
                        If IsNumeric(tmp_str) Then
                            If tmp_str = -1 Then
                                MsgBox("Uwaga składnik: " & szSkladnik.Nazwa & ", nie ma zdefiniowanej wartości", MsgBoxStyle.Critical)
                                szSkladnik.Wartosc = 0
                            Else
                                szSkladnik.Wartosc = tmp_str
                            End If
                        Else
                            With Calculator
                                .PracID = Pracownik.ID
                                .PracName = Pracownik.Name
                                .OkresID = _currentOkres.ID
                                .Okres = _currentOkres
                                .SkladnikName = szSkladnik.Nazwa
                                szSkladnik.Wartosc = .evaluate(tmp_str)
                            End With
                        End If
                        ' The undiminished value is rounded first and is the base for all
                        ' prorating below, so several reductions are each taken from the same
                        ' starting amount, not from one another's result.
                        szSkladnik.WartoscNieZmniejszona = Zaokr(szSkladnik.Wartosc, row("Zaokr"))

                        'Operations with Wartosci
                        If row("dec_choroba") = True And (PracNieobecnosci.DniChorobyZmniejszajace > 0) Then
                            '1) Sprawdza czy: dec_choroba jest zaznaczona
                            '2) Sprawdza czy jest chorobowy
                            '3) obliczenie dla etatowca
                            '4) dla nieetatowca - po obliczeniu samego etatu bez L4
                            Dim baza, tmppraco As Decimal
                            Dim tmpsys As Boolean

                            ' With no configured base the month's calendar days are used, e.g. 30
                            ' in a 30-day month.
                            baza = StalaGetWartoscEx(enStaleFinansowe.SystemWynagrodzen_Baza)
                            If baza = 0 Then
                                baza = Kalendarz(Pracownik.ID).DniKalendarzowe
                            End If
                            tmpsys = Convert.ToBoolean(StalaGetWartoscEx(enStaleFinansowe.SystemWynagrodzen_OdejmowanieChoroby_ETAT))
                            tmppraco = Convert.ToBoolean(StalaGetWartoscEx(enStaleFinansowe.SystemWynagrodzen_OdjemowanieChoroby_Praco))

                            ' Three cases: a month shorter than 30 days fully covered by sickness
                            ' gives 0 unless the ETAT constant is set; a 31-day month with 1
                            ' worked day and 30 sick days, with the employer constant set, gives
                            ' one working day's share; otherwise the prorata applies, e.g. 3000
                            ' with base 30 and 6 sick days gives 3000 - 100 * 6 = 2400.
                            If (Kalendarz(Pracownik.ID).DniKalendarzowe < 30) And (PracNieobecnosci.DniChorobyZmniejszajace >= Kalendarz(Pracownik.ID).DniKalendarzowe) And (tmpsys = False) Then
                                'Zero dla luty i 4l4
                                szSkladnik.Wartosc = 0
                            ElseIf Kalendarz(Pracownik.ID).DniKalendarzowe = 31 And PracObecnosci.DniPrzepracowane = 1 And PracNieobecnosci.DniChorobyZmniejszajace = 30 And tmppraco = True Then
                                'normalne dla chorego pracownika, który przyszła do pracy tylko 1 dzień w całym miesiącu
                                szSkladnik.Wartosc = szSkladnik.WartoscNieZmniejszona / Kalendarz(Pracownik.ID).DniRobocze
                            Else
                                'z prorata
                                szSkladnik.Wartosc = (szSkladnik.Wartosc - ((szSkladnik.WartoscNieZmniejszona / baza) * PracNieobecnosci.DniChorobyZmniejszajace))
                            End If
                            ' The prorata can go negative when sick days exceed the base, so the
                            ' value is floored at 0.
                            If (szSkladnik.Wartosc < 0) Then
                                szSkladnik.Wartosc = 0
                            End If
                        End If

                        ' Paid and unpaid leave hours are both taken off by the hourly rate, e.g.
                        ' 3000 over 160 working hours with 8 leave hours gives 3000 - 18.75 * 8 =
                        ' 2850.
                        If row("dec_urlop") = True And (PracNieobecnosci.DniUrlopu > 0 Or PracNieobecnosci.GodzinyWyjscPrywatnych > 0) Then
                            ' A calendar with no working hours skips the reduction instead of
                            ' dividing by zero.
                            If Kalendarz(Pracownik.ID).GodzinyRobocze <> 0 Then
                                szSkladnik.Wartosc = szSkladnik.Wartosc - ((szSkladnik.WartoscNieZmniejszona / Kalendarz(Pracownik.ID).GodzinyRobocze) * PracNieobecnosci.GodzinyUrlopuZWynagrodzeniem)
                                szSkladnik.Wartosc -= ((szSkladnik.WartoscNieZmniejszona / Kalendarz(Pracownik.ID).GodzinyRobocze) * PracNieobecnosci.GodzinyUrlopuBezWynagrodzenia)
                            End If
                            If szSkladnik.Wartosc < 0 Then
                                szSkladnik.Wartosc = 0
                            End If

                        End If


                        ' Rounding again after the reductions keeps the stored value at the
                        ' precision set for the component.
                        szSkladnik.Wartosc = Zaokr(szSkladnik.Wartosc, row("Zaokr"))

                        ' Deductions are stored as negative numbers, with both values negated so
                        ' they keep the same sign.
                        If row("POTRACENIE") Then
                            szSkladnik.Wartosc = -szSkladnik.Wartosc
                            szSkladnik.WartoscNieZmniejszona = -szSkladnik.WartoscNieZmniejszona
                        End If

                        If row("kontrola") Then
                            If szSkladnik.Wartosc <> 0 Then
                                ' The prompt is shown only for non-zero values and changes only
                                ' the reduced value; the undiminished one is saved as computed.
                                If MyInputBox("Składnik: " & szSkladnik.Nazwa, tmp_dec, szSkladnik.Wartosc, "Możesz skorygować wartość składnika") Then
                                    szSkladnik.Wartosc = tmp_dec
                                End If
                            End If
                        End If

                    End If
                    ZapiszSkladnik(szSkladnik.ID, szSkladnik.Wartosc, szSkladnik.WartoscNieZmniejszona)
                Next
            ElseIf Pracownik.ID Then
                MsgBox("Brak definicji płac dla:		" & vbNewLine & "- pracownika: " & Pracownik.Name & vbNewLine & "-definicji płacy numer: " & _currentOkres.WyplataNumer, MsgBoxStyle.Information, "Obliczanie płac")
            End If

' Skipped employees also reach this point, so progress, the time estimate and the stop check still
' run for them.
Nastepny:
            If iprac <> -1 Then
                TimeUpdate = System.DateTime.Now.Ticks
                TimeUpdate -= Popczas
                ' Ticks are 100 ns, so one employee's time times the remaining count divided by
                ' 10,000,000 gives seconds, e.g. 5,000,000 ticks * 40 / 10,000,000 = 20 s.
                TimeUpdate = TimeUpdate * (ilePrac - iprac) / 10000000
                lblTime.Text = "Przewidywany pozostały czas: " & Convert.ToInt16(TimeUpdate) & " s"
                lblTime.Refresh()
            End If
            pbAll.Value = iprac + 1

            ' Pending UI messages are processed here, so a stop request made during the run is
            ' seen at this check; the flag is reset before leaving so the next run starts without
            ' it.
            Application.DoEvents()
            If _PrzerwijLiczenie Then
                _PrzerwijLiczenie = False
                Exit For
            End If
        Next iprac
        Me.lblTime.Text = "Zakończono proces liczenia"
        Me.lblSkladnik.Text = "Zakończono proces liczenia"

        Me.Cursor = Cursors.Default
        tmp_str = "Zakończono proces liczenia" & vbNewLine & vbNewLine
        tmp_str += "Przejść do analizy płac ?"
        If MsgBox(tmp_str, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Liczenie płac") = MsgBoxResult.Yes Then
            fMain.ShowForm("place.analiza")
        End If

        ' Restoring the button text and clearing _TrwaLiczenie marks the run as finished whether
        ' all employees were processed or the run was stopped.
        Me.cmdOblicz.Text = "Oblicz płace"
        _TrwaLiczenie = False
    End Sub


#Region "PlaceStale"
    Private Function PlaceStaleIsCount() As Boolean
        Dim dr As DataRow
        Dim sql As String

        ' The count is taken only for the current period and employee ID 0, so true means the
        ' shared components have already been stored for this period.
        sql = "SELECT COUNT(skl_ID) as ile FROM pl_obliczone WHERE prac_id=0 and okres_id=" & _currentOkres.ID
        dr = ADONET.GetQuery(GetConnectionString, sql, False, "ADO.NET").Rows(0)

        ' A COUNT query returns one row even when nothing matches, so Rows(0) exists and the
        ' result is false on zero.
        Return IIf(dr(0) > 0, True, False)
    End Function

#End Region

    Private Sub ZapiszSkladnik(ByVal SkladnikID As Long, ByVal Wartosc As Decimal, ByVal Wartosc1 As Decimal)
        Dim sql As String

        ' The old row is deleted first so that recalculating replaces the earlier result; a
        ' component whose two values are both zero leaves no row at all.
        sql = "DELETE FROM pl_obliczone "
        sql &= "WHERE prac_id = " & Pracownik.ID & " "
        sql &= "And skl_id = " & SkladnikID & " "
        sql &= "And okres_id = " & _currentOkres.ID
        ADONET.ExecuteQuery(GetConnectionString, sql, False)
        ' The row is kept when either value is non-zero, e.g. a value fully reduced to 0 is still
        ' stored while its undiminished value is not 0.
        If (Wartosc <> 0) Or (Wartosc1 <> 0) Then
            sql = "INSERT INTO pl_obliczone (prac_id,okres_id,skl_id,skl_wartosc,skl_wartosc2) VALUES ("
            sql &= Pracownik.ID & ","
            sql &= _currentOkres.ID & ","
            sql &= SkladnikID & ","
            sql &= ToDBNumeric(Wartosc) & ","
            sql &= ToDBNumeric(Wartosc1) & ")"
            ADONET.ExecuteQuery(GetConnectionString, sql, False)
        End If
    End Sub
    Private Function GetConnectionString() As String
        Return PlaceLogic.ConnectionString
    End Function

#Region "TemporaryObliczone"
    ''' <summary>
    ''' funkcja dodaje zmienną do kalkulacji w danym miesiącu
    ''' </summary>
    ''' <param name="TraktujJako"></param>
    ''' <param name="Value"></param>
    ''' <param name="Nazwa"></param>
    ''' <remarks></remarks>
    Private Sub TemporaryObliczoneAdd(ByVal TraktujJako As Long, ByVal Value As Decimal, Optional ByVal Nazwa As String = "")
        Try
            ' Keys are "K" plus the treat-as code, and Hashtable.Add throws on an existing key,
            ' which is how a second component of the same code is detected.
            TemporaryObliczone.Add("K" & TraktujJako, Value)
        Catch

            Select Case TraktujJako
                ' For these listed codes a repeat is summed into the existing value; for any other
                ' code the first value is kept and the definition message is shown.
                Case 136, 79, 132, 133, 137, 138, 135, 220, 221, 222, 223
                    TemporaryObliczoneUpdate(TraktujJako, Value)
                Case Else
                    If Nazwa <> "" Then
                        MsgBox("Uwaga przyporządkowano więcej niż jeden składnik: " & Nazwa & " dla osoby", MsgBoxStyle.Critical, "Błąd definicji")
                    Else
                        MsgBox("Uwaga przyporządkowano więcej niż jeden składnik tego samego typu dla osoby", MsgBoxStyle.Critical, "Błąd definicji")
                    End If

            End Select
        End Try


    End Sub
    ''' <summary>
    ''' funkcja poprawia wartość zmiennej w danym miesiącu
    ''' </summary>
    ''' <param name="TraktujJako"></param>
    ''' <param name="Value"></param>
    ''' <remarks></remarks>
    Private Sub TemporaryObliczoneUpdate(ByVal TraktujJako As Long, ByVal Value As Decimal)
        ' A zero addition returns at once and leaves any existing entry as it was.
        If Value = 0 Then Exit Sub
        Try
            Value = Value + TemporaryObliczone("K" & TraktujJako)
            ' The key is removed before re-adding, so the call to TemporaryObliczoneAdd succeeds
            ' instead of hitting the duplicate branch and calling back here.
            TemporaryObliczone.Remove("K" & TraktujJako)
        Catch

        End Try
        TemporaryObliczoneAdd(TraktujJako, Value)
    End Sub
    ''' <summary>
    ''' funkcja zmienia wartość zmiennej w danym miesiącu
    ''' </summary>
    ''' <param name="TraktujJako"></param>
    ''' <param name="Value"></param>
    ''' <remarks></remarks>
    Private Sub TemporaryObliczoneChange(ByVal TraktujJako As Long, ByVal Value As Decimal)
        Try
            ' Removing first makes the add below a plain replace; Hashtable.Remove does nothing
            ' when the key is missing.
            TemporaryObliczone.Remove("K" & TraktujJako)
        Catch

        End Try
        TemporaryObliczoneAdd(TraktujJako, Value)
    End Sub
    ''' <summary>
    ''' funkcja kasuje wszystkie zmienne 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TemporaryObliczoneClear()
        Try
            TemporaryObliczone.Clear()
        Catch

        End Try
        ' A new table is created even after a failed Clear, so the field is never left as Nothing
        ' for the adds that follow.
        TemporaryObliczone = New Hashtable
    End Sub
    Private Function ObliczonyGetWartosc(ByVal TraktujJako As enSkladnikiTraktujJako) As Decimal
        Dim tmpWartosc As Decimal

        ' A missing key reads as Nothing and converts to 0, so both a missing and a zero in-memory
        ' value fall back to the value stored for this employee and period.
        tmpWartosc = TemporaryObliczone("K" & TraktujJako)
        If tmpWartosc = 0 Then
            tmpWartosc = PlaceLogic.ObliczonyGetWartosc(Pracownik.ID, _currentOkres.ID, TraktujJako)
        End If

        Return tmpWartosc
    End Function
#End Region


    ''' <summary>
    ''' Sums stored values for the current employee and period; the undiminished total is returned
    ''' through the ByRef argument.
    ''' </summary>
    Private Function ObliczonyGetSuma(ByVal SqlDetail As String, Optional ByRef WartoscNieZmniejszona As Decimal = 0) As Decimal
        Return PlaceLogic.ObliczonyGetSuma(Pracownik.ID, _currentOkres.ID, SqlDetail, WartoscNieZmniejszona)
    End Function

    Private Function ObliczonyPopGetSuma(ByVal PracID As Long,
                                         ByVal SqlDet As String, Optional ByVal Typ As enSkladnikOkresySum = enSkladnikOkresySum.OkresPopUmowyOMie, _
                                                                            Optional ByVal IleMiesWstecz As Long = 0, _
                                                                            Optional ByRef IleWystapien As Integer = 0, _
                                                                            Optional ByVal Tylko1nr As Boolean = False) As Decimal
        ' These four wrappers pass the same arguments and differ only in the grouping type:
        ' Standard here, then Obliczenia, US and ZUS.
        Return PlaceLogic.ObliczonyPopGetSuma(PracID, _currentOkres, SqlDet, Typ, IleMiesWstecz, IleWystapien, Tylko1nr, enSkladnikiWedlugTypu.Standard)
    End Function
    ' Obliczenia do tabela do pobrania rozliczenia etatów i umów o pracę LUBOP : wykres
    Private Function ObliczonyPopGetSumaWgOblicz(ByVal PracID As Long,
                                                 ByVal SqlDet As String, Optional ByVal Typ As enSkladnikOkresySum = enSkladnikOkresySum.OkresPopUmowyOMie, _
                                                                            Optional ByVal IleMiesWstecz As Long = 0, _
                                                                            Optional ByRef IleWystapien As Integer = 0, _
                                                                            Optional ByVal Tylko1nr As Boolean = False) As Decimal
        Return PlaceLogic.ObliczonyPopGetSuma(PracID, _currentOkres, SqlDet, Typ, IleMiesWstecz, IleWystapien, Tylko1nr, enSkladnikiWedlugTypu.Obliczenia)
    End Function

    ' Obliczenia do tabela do pobrania rozliczenia etatów i umów o pracę LUBUS :  wykres
    Private Function ObliczonyPopGetSumaWgUS(ByVal PracID As Long,
                                             ByVal SqlDet As String, Optional ByVal Typ As enSkladnikOkresySum = enSkladnikOkresySum.OkresPopUmowyOMie, _
                                                                            Optional ByVal IleMiesWstecz As Long = 0, _
                                                                            Optional ByRef IleWystapien As Integer = 0, _
                                                                            Optional ByVal Tylko1nr As Boolean = False) As Decimal
        Return PlaceLogic.ObliczonyPopGetSuma(PracID, _currentOkres, SqlDet, Typ, IleMiesWstecz, IleWystapien, Tylko1nr, enSkladnikiWedlugTypu.US)
    End Function

    ' Obliczenia do tabela do pobrania rozliczenia etatów i umów o pracę LUBZUS :  wykres
    Private Function ObliczonyPopGetSumaWgZUS(ByVal PracID As Long,
                                              ByVal SqlDet As String, Optional ByVal Typ As enSkladnikOkresySum = enSkladnikOkresySum.OkresPopUmowyOMie, _
                                                                            Optional ByVal IleMiesWstecz As Long = 0, _
                                                                            Optional ByRef IleWystapien As Integer = 0, _
                                                                            Optional ByVal Tylko1nr As Boolean = False) As Decimal
        Return PlaceLogic.ObliczonyPopGetSuma(PracID, _currentOkres, SqlDet, Typ, IleMiesWstecz, IleWystapien, Tylko1nr, enSkladnikiWedlugTypu.ZUS)
    End Function

    Private Function CzySKladnikJuzPoliczonyWMies(ByVal PracID As Long, ByVal Okres As structOkres, ByVal TraktujJako As enSkladnikiTraktujJako) As Boolean
        ' Looks for the same treat-as code in the same payout year and month while excluding the
        ' current period's ID, so it is true only when another payout in that month already holds
        ' the component.
        If PlaceLogic.ObliczonyWmies(PracID, Okres.WyplataRok, Okres.WyplataMiesiac, "traktuj_jako=" & TraktujJako, False, enSkladnikiWedlugTypu.WedlugWyplaty, " and id<>" & Okres.ID) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
