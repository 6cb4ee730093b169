' Lists, edits and drafts work-certificate records for the employee chosen in the main window,
' showing them as a short list or a grid depending on view mode. Execute stores that employee's id
' in the manager parameter "@prac_id", and CommandClick, GenerujTresc and PodpowiedzSP all read it
' back from there, so a Detail-mode show or refresh must run before them. GenerujTresc builds the
' numbered body text from leave, absence, special-conditions and seizure data for the entered date
' range. PodpowiedzSP prefills dates and type before generating. After an add is confirmed,
' CommandClick can set the release date and opens employment history to start a new period.
Imports Lanlerix.Controls
Imports Lanlerix.Kadry.Logic

Public Class frmPracSwiadectwaPracy

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Set after InitializeComponent so it replaces whatever height the designer assigned to
        ' the panel.
        Me.Panel1.Height = 400
    End Sub

    ''' <summary>
    ''' Only "show" and "refresh" do anything, and both are handled the same way; any other
    ''' procedure name is ignored.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName

            Case "show", "refresh"
                Select Case MyBase.ViewMode

                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        ' Only Detail mode updates "@prac_id"; List mode fills the grid without
                        ' touching it, so the stored id can lag behind the selection.
                        Manager.ParameterCollection("@prac_id").Value = fMain.PracownicyWybor1.CurrentID
                        ' CurrentFiltrKey is converted with CInt; the only filter command added in
                        ' Load has key "0".
                        FillList(KadryLogic.SwiadectwaPracyListShort(fMain.PracownicyWybor1.CurrentID, CInt(CurrentFiltrKey)), False)

                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        Me.DsGridList.Fill(KadryLogic.SwiadectwaPracyDataForGrid(fMain.PracownicyWybor1.CurrentID, CInt(Me.CurrentFiltrKey)))
                End Select
                ' Runs in both view modes, so the caption always names the employee selected in
                ' the main window.
                Me.lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
        End Select
    End Sub
    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' A State that is already True is passed on unchanged; a False one is raised when either
        ' date field was edited, so date changes force the parent refresh.
        If State = False Then

            If CBool(Me.dsDATADO.Modified) = True Or CBool(Me.dsDATAOD.Modified) = True Then
                State = True
            End If

        End If
        MyBase.Manager_ParentRefresh(State)
    End Sub
    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        ' The filter panel stays disabled in both modes, matching Load; only the generate button
        ' follows the edit mode.
        Me.XPanelFiltr.Enabled = False
        Me.btnGenerate.Visible = EditMode
    End Sub


    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        'obsługa kasowania

        Dim CurrentCommandMode As Lanlerix.Controls.Stale.CommandMode
        ' Captured before the base call so the Add check below sees the mode active when the
        ' command was issued, whatever the base handling changes it to.
        CurrentCommandMode = Manager.CurrentCommandMode

        MyBase.CommandClick(Command, OptionalParameter, Cancel)

        ' Only an OK that the base handling did not cancel reaches the release-date and
        ' employment-history steps.
        If CBool(Cancel) = False AndAlso Command = Lanlerix.Controls.Stale.CommandType.OK Then

            If CurrentCommandMode = Lanlerix.Controls.Stale.CommandMode.Add Then
                '=============================================================================================
                'blok obsługa daty zwolnienia 


                Dim PracId As Long
                Dim Umowa As Lanlerix.Kadry.Logic.Kadry.structUmowaoPrace
                Dim OkresDO As Date
                Dim Prac As Lanlerix.Kadry.Logic.Kadry.cPracownik

                'pobierz informacje potrzebne do dodania informacji o zatrudnieniu w nowym okresie - pracownik pracuje nadal, brak daty zwolnienia
                PracId = Manager.ParameterCollection("@prac_id").Value
                Prac = New Lanlerix.Kadry.Logic.Kadry.cPracownik(PracId)

                'Pobierz umowatowarzyszącą obecnemu SP
                'Załóżmy, że umowa jest jeszcze ważna
                Umowa = KadryLogic.UmowaAktualna(PracId)

                ' The certificate's end date drives both the optional release date and the start
                ' of the next employment period.
                OkresDO = Me.dsDATADO.Value


                ' DefaultButton2 makes No the default, so pressing Enter leaves the employee's
                ' release date untouched.
                If MsgBox("Czy wypełnić datą '" & OkresDO & "' pole 'Data zwolnienia' w oknie 'Dane pracownika'", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    KadryLogic.PracownikDataZwolnieniaChange(PracId, OkresDO)

                End If
                ' The new employment period begins the day after the certificate ends, e.g. an end
                ' on the 30th of a month gives a start on the 31st.
                OkresDO = OkresDO.AddDays(1)


                fMain.ShowForm("pracownicy.historiazatrudnienia", "", False)

                ' Relies on ShowForm leaving the history form as fMain.CurrentForm, since CType
                ' throws InvalidCastException for any other form type; the new period reuses the
                ' current contract id and the employee's present position and working-time
                ' fraction.
                CType(fMain.CurrentForm, frmPracHistoriaZatrudnienia).OkresZatrudnieniawFirmieAdd(Umowa.ID, Prac.WymiarEtatuString, Prac.Stanowisko, OkresDO)
                '=============================================================================================
            End If
        End If
    End Sub




    Private Sub frmPracSwiadectwaPracy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The manager is configured by the logic layer first, then given this form's controls, and
        ' the grid is initialised last.
        KadryLogic.SwiadectwaPracyFillManager(Me.Manager)
        Manager.AddControls(Me)
        KadryLogic.SwiadectwaPracyInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"

            ' A single "Wszystkie" command with key "0" is the only filter, which is what
            ' CurrentFiltrKey yields in Execute.
            .Commands.Add("Wszystkie", "0", 0, True, True)

            .Enabled = False
        End With


        'Ładowanie słowników
        Dim Dict As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Dim Table As DataTable

        Table = Dict.GetDictionaryTable("swiadectwo.pracy.typ", "string")


        ' The dictionary table for certificate types becomes the data source of the type combo,
        ' whose values dscbSPTyp_SelectionChangeCommitted branches on.
        Me.dscbSPTyp.SetData(Table, False)
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        GenerujTresc()
    End Sub

    Private Sub dsDATADO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsDATADO.Leave
        ' Regenerates only while a new record is being added, so leaving the end date while
        ' editing an existing certificate does not overwrite its text.
        If Me.Manager.EditMode = True And Manager.CurrentCommandMode = Lanlerix.Controls.Stale.CommandMode.Add Then
            GenerujTresc()

        End If
    End Sub

    Private Sub dscbSPTyp_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dscbSPTyp.SelectionChangeCommitted, dscbSPTyp.SelectedValueChanged
        ' Bound to both selection events so the tooltip and panel visibility also follow values
        ' set from code.
        ToolTip1.SetToolTip(dscbSPTyp, dscbSPTyp.Text)

        Select Case dscbSPTyp.Value

            ' Values 0 and 1 show DsRozwiazanie; every other value, including the 12 set by
            ' PodpowiedzSP, hides it.
            Case 0, 1
                Me.DsRozwiazanie.Visible = True
            Case Else
                Me.DsRozwiazanie.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' Writes the work description into DsDane0 and the full body into dsDANE1; DodUrlopWyp adds
    ''' the paragraph on unused leave carried into the next contract, and only PodpowiedzSP passes
    ''' True.
    ''' </summary>
    Private Sub GenerujTresc(Optional ByVal DodUrlopWyp As Boolean = False)
        Dim OkresOd As Date, OkresDO As Date
        Dim Rok As Integer
        Dim Dane2 As String
        Dim PracId As Long
        Dim Temp As String
        Dim Art188 As String


        Dane2 = ""
        Me.dsDATAOD.Validate()
        Me.dsDATADO.Validate()


        ' An invalid date ends generation silently and leaves both text fields as they were.
        If Me.dsDATAOD.IsValid = False Then Exit Sub
        If Me.dsDATADO.IsValid = False Then Exit Sub

        'Przypisująca konkretne wartości zmiennym:( okres zatrudnienia oraz Identyfikator pracownika)
        OkresOd = Me.dsDATAOD.Value
        OkresDO = Me.dsDATADO.Value

        PracId = Manager.ParameterCollection("@prac_id").Value
        Dim Czas As New Lanlerix.Kadry.Logic.CzasPracy
        ' Leave, sickness and article 188 figures below use the calendar year of the end date, not
        ' the whole employment range.
        Rok = OkresDO.Year


        'Pobranie wykonywanej pracy w danym okresie
        Dim WykonywanePrace As String
        WykonywanePrace = ""
        WykonywanePrace &= KadryLogic.WykonywanaPracaSP(PracId, OkresOd, OkresDO)

        Me.DsDane0.Value = WykonywanePrace

        Dane2 = ""

        'Ile wykorzystać urlopów
        Dim Urop As Lanlerix.Kadry.Logic.CzasPracy.structUrlop
        Dim Wyko As Integer
        Dim Norma As Decimal
        Dim Dni As Integer

        Urop = Czas.UrlopyGetDni(PracId, Rok)

        Dni = Urop.Nalezny
        Wyko = 0
        Norma = Czas.DziennaNormaCzasuPracy(PracId)
        If Norma > 0 Then
            ' Dni is Integer and Norma Decimal, so the quotient is Decimal, rounded on implicit
            ' conversion to Integer with banker's rounding: 60 hours over an 8-hour norm gives 7.5
            ' and then 8, while 52 hours gives 6.5 and then 6. A zero norm leaves 0 days.
            Wyko = Dni / Norma
        End If

        Dane2 &= "4. W okresie zatrudnienia pracownik-pracownica:" & vbCrLf
        Dane2 &= "   1) wykorzystał(a) urlop wypoczynkowy (wykorzystany w roku kalendarzowym w którym ustał stosunek pracy) " & vbCrLf
        Dane2 &= "      w wymiarze: " & Dni & " godzin (~ " & Wyko & " dni)" & vbCrLf
        ' Subtracts UrlopNaniedyspozycje, fetched by a second UrlopyGetDni call, from 4, e.g. 1
        ' gives "w tym 3 dni"; there is no line break, so the next text continues on the same
        ' line.
        Dane2 &= "   w tym " & 4 - Czas.UrlopyGetDni(PracId, Rok).UrlopNaniedyspozycje & " dni."
        Dane2 &= "  (urlop wypoczynkowy wykorzystany na podst. art.167 (2) Kodeksu pracy, w roku" & vbCrLf
        Dane2 &= "   kalendarzowym, w którym ustał stosunek pracy" & vbCrLf

        If DodUrlopWyp = True Then
            Dane2 &= "   Niewykorzystana część urlopu wypoczynkowego, o którym mowa wyżej zostanie udzielona pracownikowi " & vbCrLf
            Dane2 &= "   w czasie pozostawania w stosunku pracy na podstawie kolejnej umowy o pracę zawartej z tym samym  " & vbCrLf
            Dane2 &= "   pracodawcą bezpośrednio po zakończeniu poprzedniej umowy o pracę. " & vbCrLf
        End If
        Dane2 &= "   2) korzystał(a) z urlopu bezpłatnego" & vbCrLf
        'Pobranie informacji o urlopach bezpłatnych
        Temp = Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.UrlopBezplatny, "")

        ' Each list that comes back empty is replaced by the "Nie dotyczy" placeholder; the same
        ' pattern repeats for the later items.
        If Temp = "" Then
            Temp = "      Nie dotyczy" & vbCrLf
        End If
        Dane2 &= Temp

        Dane2 &= "   3) wykorzystał(a) urlop wychowawczy" & vbCrLf
        Temp = Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, _
                                           Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, _
                                           Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Uwychpenywym, "")
        ' Both parental-leave kinds are concatenated, so either one counts as content for item 3.
        Temp &= Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, _
                                          Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, _
                                          Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Uwychniepelny, "")

        If Temp = "" Then
            Temp = "      Nie dotyczy" & vbCrLf
        End If
        Dane2 &= Temp

        'Pobranie wartości oraz sformowanie Punktu 4)

        'Obsługa Punktu 4 i 5 dane4 dane5
        Dim DanaDni As Lanlerix.Kadry.Logic.CzasPracy.structDniZasilkowe

        DanaDni = Czas.DniZasilkowe(PracId, Rok)

        ' Of the benefit-day figures, only ChoroboweW is used.
        Dane2 &= "   4) był niezdolny do pracy przez okres " & DanaDni.ChoroboweW & " dni " & vbCrLf
        Dane2 &= "     (liczba dni za które pracownik otrzymał wynagrodzenie - zgodnie z art.92 " & vbCrLf
        Dane2 &= "      Kodeksu pracy, w roku kalendarzowym, w którym ustał stosunek pracy)" & vbCrLf

        Dim Nieob As Lanlerix.Kadry.Logic.CzasPracy.structNieobecnosc
        'ile dni niedostepnosci
        Nieob = Czas.NieobecnosciGet(PracId, DateSerial(Rok, 1, 1), DateSerial(Rok, 12, 31), _
                                   Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, _
                                    Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.ZwolnienieArt188, "", _
                                    [Global].SystemGodzinowy)

        Art188 = CStr(Nieob.DniNieobecnosciRobocze)
        ' 0 prints as "0" with no unit, 1 as "1 dzień", and any other count with "dni", e.g. 3
        ' gives "3 dni".
        Select Case Val(Art188)
            Case 0
                Art188 = "0"
            Case 1
                Art188 &= " dzień"
            Case Else
                Art188 &= " dni"
        End Select

        Dane2 = Dane2 & "   5) wykorzystał(a) zwolnienie od pracy przewidziane w art. 188 Kodeksu pracy: " & Art188 & vbCrLf

        ' Items 6, 7, 9 and 11 are always printed with the fixed "Nie dotyczy" text.
        Dane2 &= "   6) został zastosowany skrócony okres wypowiedzenia umowy o pracę na podstawie art. 36(1) § 1 Kodeksu pracy" & vbCrLf
        Dane2 &= "      Nie dotyczy" & vbCrLf

        Dane2 &= "   7) odbył służbę wojskową w okresie:" & vbCrLf
        Dane2 &= "      Nie dotyczy" & vbCrLf

        Dane2 &= "   8) wykonywał(a) pracę w szczególnych warunkach lub w szczególnym charakterze" & vbCrLf
        Temp = KadryLogic.ZusSzczegolneWarunkiListString(PracId, OkresOd, OkresDO)
        If Temp = "" Then Temp = "      Nie dotyczy" & vbCrLf
        Dane2 &= Temp


        Dane2 &= "   9) Wykorzystał(a) dodatkowy urlop albo inne dodatkowe uprawnienia lub świadczenia przewidziane " & vbCrLf
        Dane2 &= "      przepisami prawa pracy" & vbCrLf
        Dane2 &= "      Nie dotyczy" & vbCrLf
        Dane2 &= "  10) okresy nieskładkowe, przypadające w okresie zatrudnienia wskazanym w ust.1," & vbCrLf
        Dane2 &= "      uwzględniane przy ustalaniu prawa do renty lub emerytury)" & vbCrLf
        Dane2 &= "     " & vbCrLf
        ' Temp collects item 10: each heading is added only when its group of absence lists is
        ' non-empty, and a single placeholder is used when all four groups are empty.
        Temp = ""

        Dim Temp2 As String

        Temp2 = Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Nieprzepracowana, "")

        Temp2 &= Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.WynagrodzenieChorobowe, "")

        Temp2 &= Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.WynagrodzenieChoroboweWypadkowe, "")

        If Temp2 <> "" Then
            Temp = Temp & "Wynagrodzenie za czas choroby:" & vbCrLf & Temp2

        End If

        Temp2 = Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Choroba, "")
        Temp2 &= Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.chorobazawodowa, "")
        Temp2 &= Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Opiekunczy, "")
        If Temp2 <> "" Then
            Temp = Temp & "Zasiłki chorobowe:" & vbCrLf & Temp2

        End If

        Temp2 = Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Opiekunczyczlonka, "")
        If Temp2 <> "" Then
            Temp = Temp & "Zasiłki opiekuńcze:" & vbCrLf & Temp2

        End If

        Temp2 = Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.swiadczenierehabilitacyjne, "")
        Temp2 &= Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.swiadczenierehabilitacyjneci, "")
        Temp2 &= Czas.NieobecnosciListString(PracId, OkresOd, OkresDO, Lanlerix.Kadry.Logic.CzasPracy.enGrupyNieobecnosci.NieobecnosciZaplatne, Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.swiadczeniepielegnacyjne, "")
        If Temp2 <> "" Then
            Temp = Temp & "Świadczenia rehabilitacyjne:" & vbCrLf & Temp2

        End If

        If Temp = "" Then Temp = "      Nie dotyczy" & vbCrLf

        Dane2 &= Temp

        Dane2 &= "  11) Dni, za które pracownik nie zachował prawa do wynagrodzenia, zgodnie z art.92 § 1(1) Kodeksu pracy," & vbCrLf
        Dane2 &= "      przypadające w okresie od dnia 1 stycznia 2003 r. do dnia 31 grudnia 2003 r." & vbCrLf
        Dane2 &= "      Nie dotyczy" & vbCrLf
        ' The seizure text is appended straight after the colon, followed by the label describing
        ' what it should contain.
        Dane2 &= "5. Informacja o zajęciu wynagrodzenia:" & KadryLogic.ZajeciaKomorniczeStr(PracId)
        Dane2 &= "(oznaczenie komornika i numer sprawy egzekucyjnej,wysokość  potrąconych kwot)" & vbCrLf
        Dane2 &= "6. Informacje uzupełniające" & vbCrLf
        Dane2 &= "   Nie dotyczy" & vbCrLf


        ' The body field is assigned once, after all sections are built.
        Me.dsDANE1.Value = Dane2

    End Sub

#Region " Biznes "
    ''' <summary>
    ''' Shared by all methods of the form; PodpowiedzSP creates a separate instance of its own.
    ''' </summary>
    Private KadryLogic As New Lanlerix.Kadry.Logic.Kadry
    ''' <summary>
    ''' Prefills a new certificate: issue date from the main window's date picker, start date after
    ''' the previous certificate or at hiring, end date before the current contract, type 12, then
    ''' generates the text with the carried-leave paragraph.
    ''' </summary>
    Public Sub PodpowiedzSP()
        Dim PracId As Long
        Dim OkresOD As Date

        Dim Kadry As New Lanlerix.Kadry.Logic.Kadry
        Dim Prac As Lanlerix.Kadry.Logic.Kadry.cPracownik

        PracId = Manager.ParameterCollection("@prac_id").Value

        Prac = New Lanlerix.Kadry.Logic.Kadry.cPracownik(PracId)
        Me.dsDATA.Value = fMain.DateTimePicker1.Value

        ' A non-empty ListBox1 is taken to mean an earlier certificate exists, so the new one
        ' starts the day after it; a start before the hire date is clamped up to the hire date.
        If Me.ListBox1.Items.Count > 0 Then
            Dim SPAkt As Lanlerix.Kadry.Logic.Kadry.StructSwiadectwoPracy
            SPAkt = Kadry.SwiadectwoPracyAktualneGet(PracId)
            OkresOD = SPAkt.OkresDO.AddDays(1)

            If OkresOD < Prac.DataZatrudnienia Then

                OkresOD = Prac.DataZatrudnienia
            End If
        Else
            OkresOD = Prac.DataZatrudnienia
        End If
        Me.dsDATAOD.Value = OkresOD
        ' Ends the day before the current contract starts, e.g. a contract starting on the 1st
        ' gives an end on the last day of the previous month.
        Me.dsDATADO.Value = Kadry.UmowaAktualna(PracId).DataOd.AddDays(-1)

        Me.dscbSPTyp.Value = 12
        GenerujTresc(True)
    End Sub
#End Region

End Class
