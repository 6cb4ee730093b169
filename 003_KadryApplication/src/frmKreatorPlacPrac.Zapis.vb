' Saves the payroll-creator settings as pay components for one employee and keeps the component
' input fields in step with the combo boxes. UpdateStandard first validates the form controls,
' then resolves the employee ID and walks each section in a fixed order. Each section either
' creates a new standard component through LogicPlace.SkladnikStandardAddToPrac or adds flag-type
' components through LogicPlace.SkladnikAddToPrac. Existing component IDs picked in the combos are
' gathered in one collection and attached in a single batch at the end. The SelectedIndexChanged
' handlers enable or disable the name and value fields, and the Enter handlers fill a suggested
' component name.
Imports Lanlerix.Kadry.Logic.Constants
Imports Lanlerix.Kadry.Reports.Logic
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry.Logic.Place
Imports Lanlerix.Kadry.Logic.OutputData
Imports Lanlerix.Kadry.Logic.DbManager
Imports Lanlerix.Kadry.Logic.Reports
Partial Public Class frmKreatorPlacPrac
    Inherits KadryApplication.Controls.BaseKreator

#Region "Save"

    ' Operacje dla zwyklego kreatora
    Private Sub UpdateStandard()

        ' Sprawdzamy poprawnosc danych
        Dim mng = New Lanlerix.Controls.dsTextBoxManager
        ' The manager is given every control on this form, so one Validate call checks the whole
        ' creator at once.
        mng.AddControls(Me)
        ' Nothing is written when Validate returns True, so a failed check never leaves a partly
        ' saved set of components.
        If mng.Validate = True Then
            Exit Sub
        End If

        ' pobieramy ID osoby
        Dim thisID = fMain.OsobyGetID(PracownicyTyp)
        ' A nonzero PracForcedID replaces the ID taken from the main form, so the save can target
        ' a given employee. Zero means no override.
        If PracForcedID <> 0 Then
            thisID = PracForcedID
        End If

        ' Collects IDs of existing components chosen in the combos. They are attached together in
        ' one call at the end of the method.
        Dim sList = New Collection
        Dim s As Long

        ' obsluga podstawy =========================================================================================
        s = dscbPodstawa.Value
        ' The combo Value encodes the action: -1 creates a new standard component from the name
        ' and value fields, a positive number is the ID of an existing component, and anything
        ' else means the section was left unset. Unlike the other sections, the basis has no -2
        ' case.
        If s = -1 Then
            ' dodajemy nowy skladnik standardowy
            Select Case dscbPodstawaTyp.SelectedIndex
                ' The basis type combo picks which standard kind is created. A type index outside
                ' 0 to 2 falls through the Select Case, so no basis is added.
                Case 0
                    LogicPlace.SkladnikStandardAddToPrac(enSkladnikiStandardowe.PodstawaMiesieczna_SkladnikStandardowe, _
                    CStr(dstxtPodstawaNazwa.Value), dstxtPodstawaWartosc.Value, _
                    PracownicyTyp, thisID, DefPlacNum)
                Case 1
                    LogicPlace.SkladnikStandardAddToPrac(enSkladnikiStandardowe.PodstawaWymiaru_SkladnikStandardowe, _
                    CStr(dstxtPodstawaNazwa.Value), dstxtPodstawaWartosc.Value, _
                    PracownicyTyp, thisID, DefPlacNum)
                Case 2
                    LogicPlace.SkladnikStandardAddToPrac(enSkladnikiStandardowe.PodstawaPraca, _
                    CStr(dstxtPodstawaNazwa.Value), dstxtPodstawaWartosc.Value, _
                    PracownicyTyp, thisID, DefPlacNum)
            End Select
        ElseIf s > 0 Then
            ' Existing basis component: it is only queued here and is attached by the batch call
            ' at the end.
            sList.Add(s)
        Else
            ' nie zostala skonfigurowana
        End If

        ' obsluga dodatku =========================================================================================
        s = dscbDodatek.Value
        ' For the allowance, -1 creates a plain component and -2 creates its calculated variant.
        ' Both take the name and value from the same two fields.
        If s = -1 Then
            ' dodajemy nowy skladnik standardowy
            LogicPlace.SkladnikStandardAddToPrac(enSkladnikiStandardowe.Dodatek, _
            CStr(dstxtDodatekNazwa.Value), dstxtDodatekWartosc.Value, _
            PracownicyTyp, thisID, DefPlacNum)
        ElseIf s = -2 Then
            LogicPlace.SkladnikStandardAddToPrac(enSkladnikiStandardowe.DodatekKalkulowany, _
            CStr(dstxtDodatekNazwa.Value), dstxtDodatekWartosc.Value, _
            PracownicyTyp, thisID, DefPlacNum)
        ElseIf s > 0 Then
            ' dodajemy istniejacy skladnik do listy
            sList.Add(s)
        Else
            ' nie zostala skonfigurowana
        End If

        ' Ekwiwalent za urlop =========================================================================================
        If dsEkwiwalentZaUrlop.SelectedIndex > 0 Then
            ' Flag-style settings are stored as a component found by its treat-as kind.
            ' PodajIdzTraktujJako supplies the ID, and the amount 0 and option 0 carry no extra
            ' data here.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.EkwiwalentCzesciowy))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), 0)
        End If
        ' obsluga premii =========================================================================================
        s = dscbPremia.Value
        ' The bonus uses the same encoding as the allowance: -1 plain, -2 calculated, positive for
        ' an existing ID.
        If s = -1 Then
            LogicPlace.SkladnikStandardAddToPrac(enSkladnikiStandardowe.Premia, _
            CStr(dstxtPremiaNazwa.Value), dstxtPremiaWartosc.Value, _
            PracownicyTyp, thisID, DefPlacNum)
        ElseIf s = -2 Then
            LogicPlace.SkladnikStandardAddToPrac(enSkladnikiStandardowe.PremiaKalkulowana, _
            CStr(dstxtPremiaNazwa.Value), dstxtPremiaWartosc.Value, _
            PracownicyTyp, thisID, DefPlacNum)
        ElseIf s > 0 Then
            sList.Add(s)
        Else
            ' nie zostala skonfigurowana
        End If
        ' obsluga nadgodzin =========================================================================================
        s = dscbNadgodziny.Value
        ' For overtime, -1 and -2 choose between the two standard overtime kinds, and both share
        ' one name field and one value field.
        If s = -1 Then
            LogicPlace.SkladnikStandardAddToPrac(enSkladnikiStandardowe.Nadgodziny_50, _
            CStr(dsNadgodzinyNazwa.Value), dsnadgozinyWartosc.Value, _
            PracownicyTyp, thisID, DefPlacNum)
        ElseIf s = -2 Then
            LogicPlace.SkladnikStandardAddToPrac(enSkladnikiStandardowe.Nadgodziny_100, _
            CStr(dsNadgodzinyNazwa.Value), dsnadgozinyWartosc.Value, _
            PracownicyTyp, thisID, DefPlacNum)
        ElseIf s > 0 Then
            sList.Add(s)
        Else
            ' nie zostala skonfigurowana
        End If
        ' obsluga potracen =========================================================================================
        s = dscbPotracenie.Value
        ' Deductions have no calculated variant, so -2 here falls into the unset branch.
        If s = -1 Then
            LogicPlace.SkladnikStandardAddToPrac(enSkladnikiStandardowe.Potracenia, _
            CStr(dstxtPotracenieNazwa.Value), dstxtPotraceniaWartosc.Value, _
            PracownicyTyp, thisID, DefPlacNum)
        ElseIf s > 0 Then
            sList.Add(s)
        Else
            ' nie zostala skonfigurowana
        End If
        ' obsluga potracen innych=========================================================================================
        s = dsPotracenieInne.Value
        ' Other deductions support -1 for plain, -2 for calculated and a positive existing ID.
        If s = -1 Then
            LogicPlace.SkladnikStandardAddToPrac(enSkladnikiStandardowe.PotraceniaInne, _
            CStr(dsPotraceniaInneNazwa.Value), dsPotraceniaInneWartosc.Value, _
            PracownicyTyp, thisID, DefPlacNum)
        ElseIf s = -2 Then
            LogicPlace.SkladnikStandardAddToPrac(enSkladnikiStandardowe.PotraceniaInneKalkulowane, _
            CStr(dsPotraceniaInneNazwa.Value), dsPotraceniaInneWartosc.Value, _
            PracownicyTyp, thisID, DefPlacNum)
        ElseIf s > 0 Then
            sList.Add(s)
        Else
            ' nie zostala skonfigurowana
        End If

        ' ulga podatkowa
        If dscbUlgapodatkowa.SelectedIndex > 0 Then
            ' The relief combo's SelectedIndex is passed as the last argument, so the chosen
            ' option travels with the component. Index 0 means none and adds nothing.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.UlgaPodatkZrodlo))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dscbUlgapodatkowa.SelectedIndex)
        End If

        ' KUP
        Select Case dscbKUP.SelectedIndex
            ' Cost indexes 1 and 2 both use the same kind and pass the index as the option. Index
            ' 3 switches to a different kind with a fixed option of 1.
            Case 1, 2
                Dim thisListLocal = New Collection
                thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.KosztyUzyskaniaWlasne))
                LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dscbKUP.SelectedIndex)
            Case 3
                Dim thisListLocal = New Collection
                thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.WlasneKUP))
                LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), 1)
        End Select

        ' progi Podatkowe
        If dscbProgPodatkowy.SelectedIndex > 0 Then
            ' One collection is built, but only one of the two branches fills it and saves it.
            Dim thisListLocal = New Collection
            Select Case dscbProgPodatkowy.SelectedIndex
                ' Index 1 stores the tax-source kind with option 0.
                Case 1
                    'Progi podatkowe | zrodlo podatku
                    thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.ProgiPodatkZrodlo))
                    LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), 0)
                ' Indexes 2 to 4 store the threshold kind with the index shifted down by one. For
                ' example, index 3 is saved with option 2.
                Case 2, 3, 4
                    'Progi podatkowe | wielkosc progu (miesiecznego)
                    thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.WysokoscProgu))
                    LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dscbProgPodatkowy.SelectedIndex - 1)
            End Select
        End If

        ' kwota odliczenia
        If dsKwotaOdliczeniaOdPodatku.Value > 0 Then
            'kwota bezpośrednio odliczana od podatku
            Dim thisListLocal = New Collection
            ' Here the amount argument carries the deduction value from the field, and the option
            ' stays 0. The section is skipped when the value is 0 or less.
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.PodatekKwota))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(dsKwotaOdliczeniaOdPodatku.Value), 0)
        End If

        ' Zasilek rodzinny
        If dscbZasilekRodzinny.SelectedIndex > 0 Then
            ' Each benefit and relief section below follows the same pattern. A nonzero combo
            ' index adds that kind's component with amount 0, and the index itself is passed as
            ' the option.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasilkiRodzinne))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dscbZasilekRodzinny.SelectedIndex)
        End If

        ' Zasilek pielegnacyjna
        If dscbZasilekPielegnacyjny.SelectedIndex > 0 Then
            ' Same pattern: the selected index is passed as the option.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasilekPielegnacyjny))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dscbZasilekPielegnacyjny.SelectedIndex)
        End If

        ' Zasilek wychowawczy
        If dsCBZasilekWychowawczy.SelectedIndex > 0 Then
            ' Same pattern: the selected index is passed as the option.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasilekWychowawczy))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dsCBZasilekWychowawczy.SelectedIndex)
        End If

        ' ulga na Nauke
        If dscbDRNauka.SelectedIndex > 0 Then
            ' Same pattern, with the index as the option.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.DRdziecieNauka))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dscbDRNauka.SelectedIndex)
        End If

        ' ulga na Nauke
        If dscbDRNauka2.SelectedIndex > 0 Then
            ' A second learning-related combo stores a separate kind, so both can be set at the
            ' same time.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.DRDziecieStudent))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dscbDRNauka2.SelectedIndex)
        End If

        ' ulga na dzecko - rehabilitacja
        If dscbDRReabilitacja.SelectedIndex > 0 Then
            ' Same pattern, with the index as the option.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.DziecieRehabilitacja))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dscbDRReabilitacja.SelectedIndex)
        End If

        ' ulga na dzecko - rehabilitacja CzesciowaRehabilitacjaDziecka
        If dscbDRRehabilitacja2.SelectedIndex > 0 Then
            ' Same pattern, with the index as the option.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.CzesciowaRehabilitacjaDziecka))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dscbDRRehabilitacja2.SelectedIndex)
        End If

        ' ulga na dzecko- rozpoczecie roku
        If dscbDRrozpoczecieroku.SelectedIndex > 0 Then
            ' Same pattern, with the index as the option.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.CzesciowaRozpoczeciaRokuSzkolnego))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dscbDRrozpoczecieroku.SelectedIndex)
        End If

        ' ulga na urodzenie Dziecka
        If dscbUrodzenieDziecka.SelectedIndex > 0 Then
            ' Same pattern, with the index as the option.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.CzesciowaUrodzeniaDziecka))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dscbUrodzenieDziecka.SelectedIndex)
        End If

        ' ROR
        If dscbROR.SelectedIndex > 0 Then
            ' This section is the only one that passes both an amount, taken from dsRORKwota, and
            ' the index as the option.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.DochodyRPO))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(dsRORKwota.Value), dscbROR.SelectedIndex)
        End If

        ' Podstawa choroby
        If dsPodstawaChorobowaMies.SelectedIndex > 0 Then
            ' Builds the sickness-basis component; the month count chosen below is stored as its
            ' amount.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.PodstawaChoroby))
            ' Choose is 1-based, so indexes 1 to 12 map to the same number. For example, index 3
            ' gives 3. An index above 12 makes Choose return Nothing, which becomes 0.
            Dim num As Integer = Choose(dsPodstawaChorobowaMies.SelectedIndex, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12)
            ' The month count goes in the amount argument, not the option.
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(num), 0)
        End If

        ' podstawa urlopowa
        If dsPodstawaUrlopowaMies.SelectedIndex > 0 Then
            ' Builds the leave-basis component, using the same month mapping as the sickness
            ' basis.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.PodstawaUrlopowa))
            ' Same 1-based Choose mapping as above, and it gives 0 for an index above 12.
            Dim num As Integer = Choose(dsPodstawaUrlopowaMies.SelectedIndex, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12)
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(num), 0)
        End If

        ' podstawa ubezpieczen spoleczynch
        If dsWlascPOdstZdrowMnoz.SelectedIndex > 0 Then
            ' Flag for the insurance percentage setting; its option number is derived from the
            ' combo index just below.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.OprocentowanieUbezpieczenWlasciwych))
            ' The option is the index plus one. For example, index 1 is saved as 2.
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), dsWlascPOdstZdrowMnoz.SelectedIndex + 1)
        End If

        ' oddelegowanie za granice
        If dsOddelegowanieZaGranice.SelectedIndex > 0 Then
            ' A foreign posting is marked by an amount of 1 rather than by an option.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.OddelegowanieZaGranice))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(1), 0)
        End If

        ' zerowanie podstawy FP/FG/FGSP
        If dsZerowaniePodstawyFPFGSP.SelectedIndex = 1 Then
            ' This section checks for index 1 exactly, not "greater than 0", so any other index
            ' skips it.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.ZerowaniePodstawyFPFGSP))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(0), 1)
        End If

        ' zasilki wyplacane przez ZUS
        If dsZasilkiWyplacaZus.SelectedIndex > 0 Then
            ' Benefits paid by ZUS are also marked with amount 1 and option 0.
            Dim thisListLocal = New Collection
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasilkiWyplacaneZUS))
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(1), 0)
        End If

        ' Zasilki macierzynski dodatkowe
        If dsMacierzynskiDodatkowy.Value < 1 And dsMacierzynskiDodatkowy.Value >= 0.5 Then
            ' The section runs only for a value in [0.5, 1). For example, 0.8 qualifies, while 1
            ' and 0.4 do not. The collection gets the literal entry and the looked-up ID, and both
            ' share the amount passed below.
            Dim thisListLocal = New Collection
            ' This literal ID is added unchanged, alongside the looked-up one on the next line.
            thisListLocal.Add(8001)
            ' The looked-up ID goes into the same collection, so one SkladnikAddToPrac call
            ' attaches both.
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasilkiMacierzynskieDodatkowe))
            ' The fraction itself is saved as the amount, so 0.8 is stored as 0.8.
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(dsMacierzynskiDodatkowy.Value), 0)
        End If

        ' Zasilki rodzicielskie dodatkowe
        If dsRodzicielskiDodatkowy.Value < 1 And dsRodzicielskiDodatkowy.Value >= 0.5 Then
            ' Uses the same [0.5, 1) range as above. Two looked-up kinds are attached with the
            ' same fractional amount.
            Dim thisListLocal = New Collection
            ' Both kinds are added to one collection so they share a single call and amount.
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasilkiRodzicielskieCzesc))
            ' Second kind added to the same collection, so it gets the same fractional amount.
            thisListLocal.Add(LogicPlace.PodajIdzTraktujJako(enSkladnikiTraktujJako.ZasilkiRodzicielskieCzescDodatk))
            ' The fraction is stored as the amount for both kinds, with option 0.
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, thisListLocal, DefPlacNum, CDec(dsRodzicielskiDodatkowy.Value), 0)
        End If


        ' dodajemy do listy i powodzenie
        If sList.Count > 0 Then
            ' The batch runs last and only when at least one existing component was chosen. Each
            ' ID in the list gets amount 0 and option 0.
            LogicPlace.SkladnikAddToPrac(PracownicyTyp, thisID, sList, DefPlacNum, CDec(0), 0)
        End If
    End Sub

#End Region

#Region "ComboBox"

    ' zmiana wartosc podstawy
    Private Sub dscbPodstawa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dscbPodstawa.SelectedIndexChanged
        ' IIf returns Object, and assigning it converts it to Boolean. Only index 1 enables the
        ' new-basis inputs.
        Dim state As Boolean = IIf(DirectCast(sender, ComboBox).SelectedIndex = 1, True, False)
        ' The name, type and value inputs all toggle together on the same flag.
        dstxtPodstawaNazwa.Enabled = state
        dstxtPodstawaNazwa.EditMode = state
        ' Required follows the same flag, so the name and value are mandatory only while they can
        ' be edited.
        dstxtPodstawaNazwa.Required = state
        ' The type combo is unlocked only together with the name and value inputs.
        dscbPodstawaTyp.Enabled = state
        dscbPodstawaTyp.EditMode = state
        dstxtPodstawaWartosc.Enabled = state
        dstxtPodstawaWartosc.EditMode = state
        ' Only the name and value inputs get Required. The type combo always has some index to
        ' use.
        dstxtPodstawaWartosc.Required = state
    End Sub

    ' zmiana wartosci premii
    Private Sub dscbPremia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dscbPremia.SelectedIndexChanged
        ' Indexes 1 and 2 both unlock the bonus name and value, matching the two creatable bonus
        ' kinds.
        Dim state As Boolean = IIf(DirectCast(sender, ComboBox).SelectedIndex = 1 Or _
                                   DirectCast(sender, ComboBox).SelectedIndex = 2, True, False)
        dstxtPremiaNazwa.Enabled = state
        dstxtPremiaNazwa.EditMode = state
        dstxtPremiaWartosc.Enabled = state
        dstxtPremiaWartosc.EditMode = state

        ' The label and the extra label are changed only for indexes 1 and 2, and other indexes
        ' leave them as they were.
        Select Case DirectCast(sender, ComboBox).SelectedIndex
            Case 1
                ' Index 1 treats the value as a percentage and shows the extra label.
                lblPremia.Text = "Procent"
                bllbPremia2.Visible = True
            Case 2
                ' Index 2 treats the value as an amount and hides the extra label.
                lblPremia.Text = "Wartość"
                bllbPremia2.Visible = False
        End Select
    End Sub

    ' zmiana wartosci nadgodzin
    Private Sub dscbNadgodziny_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dscbNadgodziny.SelectedIndexChanged
        ' Both overtime kinds share one name field and one value field, so one flag drives both.
        Dim state As Boolean = IIf(DirectCast(sender, ComboBox).SelectedIndex = 1 Or _
                                   DirectCast(sender, ComboBox).SelectedIndex = 2, True, False)
        ' Name and value fields are enabled and made editable together.
        dsNadgodzinyNazwa.Enabled = state
        dsNadgodzinyNazwa.EditMode = state
        ' The value field follows the same flag as the name.
        dsnadgozinyWartosc.Enabled = state
        dsnadgozinyWartosc.EditMode = state

    End Sub

    ' zmiana wartosci dodatku
    Private Sub dscbDodatek_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dscbDodatek.SelectedIndexChanged
        ' The allowance value is editable only at index 1, while the name is editable at index 1
        ' or 2.
        Dim state As Boolean = IIf(DirectCast(sender, ComboBox).SelectedIndex = 1, True, False)
        dstxtDodatekWartosc.Enabled = state
        dstxtDodatekWartosc.EditMode = state

        ' The flag is recomputed for the name field, which also covers index 2.
        state = IIf(DirectCast(sender, ComboBox).SelectedIndex = 1 Or _
                    DirectCast(sender, ComboBox).SelectedIndex = 2, True, False)
        ' At index 2 only the name is editable. The value field stays locked because it was set
        ' from index 1 alone.
        dstxtDodatekNazwa.Enabled = state
        dstxtDodatekNazwa.EditMode = state
    End Sub

    ' slecet index potracen
    Private Sub dscbPotracenie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dscbPotracenie.SelectedIndexChanged
        ' Deductions have one creatable kind, so index 1 alone unlocks both fields.
        Dim state As Boolean = IIf(DirectCast(sender, ComboBox).SelectedIndex = 1, True, False)
        dstxtPotraceniaWartosc.Enabled = state
        dstxtPotraceniaWartosc.EditMode = state

        ' The name field reuses the same flag as the value field.
        dstxtPotracenieNazwa.Enabled = state
        dstxtPotracenieNazwa.EditMode = state
    End Sub

    ' selected index potracen innych
    Private Sub dscbPotracenieInne_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsPotracenieInne.SelectedIndexChanged
        ' Indexes 1 and 2 unlock the other-deduction fields, matching its plain and calculated
        ' kinds.
        Dim state As Boolean = IIf(DirectCast(sender, ComboBox).SelectedIndex = 1 Or _
                                    DirectCast(sender, ComboBox).SelectedIndex = 2, True, False)
        ' Name and value fields share the flag, so both open together.
        dsPotraceniaInneNazwa.Enabled = state
        dsPotraceniaInneNazwa.EditMode = state

        ' The value field follows the same flag as the name.
        dsPotraceniaInneWartosc.Enabled = state
        dsPotraceniaInneWartosc.EditMode = state
    End Sub

#End Region

#Region "Pola sugerowane textbox"
    ''' <summary>
    ''' On entering the basis name field, the field is filled with a name suggested for the chosen
    ''' basis type and the current value text. Any text already typed there is replaced.
    ''' </summary>
    Private Sub dstxtPodstawaNazwa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dstxtPodstawaNazwa.Enter
        Dim st As enSkladnikiStandardowe
        ' If no type index from 0 to 2 is selected, st keeps the enum's default value when the
        ' name is requested.
        Select Case dscbPodstawaTyp.SelectedIndex
            Case 0
                st = enSkladnikiStandardowe.PodstawaMiesieczna_SkladnikStandardowe
            Case 1
                st = enSkladnikiStandardowe.PodstawaWymiaru_SkladnikStandardowe
            Case 2
                st = enSkladnikiStandardowe.PodstawaPraca
        End Select
        ' The value text and -1 are passed along with the kind, so the suggestion can reflect the
        ' entered value.
        dstxtPodstawaNazwa.Text = LogicPlace.SkladnikStandardGetNazwa(st, dstxtPodstawaWartosc.Text, -1)
    End Sub

    ''' <summary>
    ''' Suggests a name for the allowance from the combo index alone. The value text is not passed,
    ''' only an empty string.
    ''' </summary>
    Private Sub dstxtDodatek_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dstxtDodatekNazwa.Enter
        Dim st As enSkladnikiStandardowe
        ' Indexes other than 1 and 2 leave st at its default value.
        Select Case dscbDodatek.SelectedIndex
            Case 1
                st = enSkladnikiStandardowe.Dodatek
            Case 2
                st = enSkladnikiStandardowe.DodatekKalkulowany
        End Select
        ' sender is Object, so the Text assignment is resolved at run time.
        sender.text = LogicPlace.SkladnikStandardGetNazwa(st, "", -1)
    End Sub

    ''' <summary>
    ''' The bonus suggestion gets the value text and the bonus combo's index, so it can differ
    ''' between the percentage and amount kinds.
    ''' </summary>
    Private Sub dstxtPremiaNazwa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dstxtPremiaNazwa.Enter
        sender.text = LogicPlace.SkladnikStandardGetNazwa(enSkladnikiStandardowe.Premia, Me.dstxtPremiaWartosc.Text, Me.dscbPremia.SelectedIndex)
    End Sub

#End Region

End Class
