' Keeps payroll lists for the period chosen on fMain. Execute rereads that period's year, month
' and id, fills the detail list or the grid, and presets the fields for a new list. An OK that the
' base handler leaves uncancelled runs GenerujListePlac. That method passes PlaceLogic a caption
' row and then one value row per employee, both built by ListaPlacGetValuesForPrac for type 0–3,
' 100 or 1000 and above. For the last kind, the caption call decodes the definition into _kolumny
' and _kolumnyNazwy, which the employee calls rely on. PreviewShow redraws a stored list, and the
' settings region keeps the last definition index and the PESEL switch.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Controls
Imports Lanlerix.Common.Xml


Public Class frmPlaceListyPlac

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' One Place logic instance serves every query in this form, from Execute through generation
    ''' and column counting to the preview.
    ''' </summary>
    Private PlaceLogic As New Lanlerix.Kadry.Logic.Place

    ''' <summary>
    ''' These three initializers read fMain's date picker and current period only once, when the
    ''' form is constructed. Execute copies them again on every refresh or show, so later code sees
    ''' the values from the last refresh.
    ''' </summary>
    Private _Year As Integer = fMain.DateTimePicker1.Value.Year
    Private _Month As Integer = fMain.DateTimePicker1.Value.Month
    Private _OkresID As Long = fMain.CurrentOkresID
    ''' <summary>
    ''' When True, the fifth column of both caption and value rows holds the PESEL instead of the
    ''' working-time fraction. LoadSettings reads it, and this form never writes it back.
    ''' </summary>
    Private peselzamiastEtat As Boolean = False


#Region " Excecute "

    ''' <summary>
    ''' Only "refresh" and "show" are handled, and any other procedure name does nothing. Both
    ''' rebuild the view for the current period and reset the defaults a new list starts from.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "refresh", "show"
                ' Rereading fMain keeps _Year and _Month in step with the picker.
                ' ListaPlacGetValuesForPrac uses them for the period text and the attendance
                ' lookups, but takes the period id it sums over from GenerujListePlac.
                Me._Year = fMain.DateTimePicker1.Value.Year
                Me._Month = fMain.DateTimePicker1.Value.Month
                Me._OkresID = fMain.CurrentOkresID

                ' Detail mode sets the manager parameters and loads the short list, while List
                ' mode rebuilds the grid columns before filling them. CurrentFiltrKey must hold a
                ' numeric string because CInt throws otherwise; the view filters added in frm_Load
                ' use the keys "0", "1" and "2".
                Select Case ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        ' Seeds @id from the employee chosen on fMain. CommandClick and
                        ' btnPreviev_Click later read @id back, and a value of 0 makes the preview
                        ' button do nothing.
                        Me.Manager.ParameterCollection.Item("@id").Value = fMain.PracownicyWybor1.CurrentID
                        Me.Manager.ParameterCollection.Item("@ROK").Value = Me._Year
                        Me.Manager.ParameterCollection.Item("@MIES").Value = Me._Month
                        Me.Manager.ParameterCollection.Item("@OKRES_ID").Value = Me._OkresID
                        FillList(PlaceLogic.ListyPlacListShort(CInt(Me.CurrentFiltrKey), Me._Year, Me._Month), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        ' Columns are cleared before ListyPlacInitGrid because PreviewShow fills
                        ' this same DsGridList with a different column set.
                        Me.DsGridList.Columns.Clear()
                        Me.PlaceLogic.ListyPlacInitGrid(Me.DsGridList)
                        Me.DsGridList.Fill(PlaceLogic.ListyPlacDataForGrid(CInt(Me.CurrentFiltrKey), Me._Year, Me._Month))
                End Select


                ' The caption shows month then year with no zero padding, so month 3 gives "Listy
                ' płac w: 3-" followed by the year.
                Me.lblKryteria.Text = "Listy płac w: " & Me._Month & "-" & Me._Year

                ' These are the presets for a new list: definition value 0, the department text
                ' from fMain, and a generic name that the dsDEFLISTA_ID handler rewrites in edit
                ' mode. The number and payout date come from the current period.
                Me.dsDEFLISTA_ID.DefaultValue = CStr(0)

                Me.dsdla_prac.DefaultValue = fMain.PracownicyWybor1.CmbDzialy.Text
                Me.dsNAZWA.DefaultValue = "Lista płac"
                ' The next number comes from the period's own Rok and the default date from its
                ' payout fields, not from the picker. DateSerial normalises out-of-range parts, so
                ' day 31 in a 30-day month rolls into the next month.
                Dim okres As Place.structOkres = PlaceLogic.OkresGetStruct(_OkresID)
                Me.dsNR.DefaultValue = PlaceLogic.ListyPlacGetNextNumber(okres.Rok)
                Me.dsDATA.DefaultValue = DateSerial(okres.WyplataRok, okres.WyplataMiesiac, okres.WyplataDzien)

                ' The prefix is PL for a payroll period and UZ for a contract period. Any other
                ' period type, including PlacViaUmowaZlecenie, leaves it empty.
                Dim Prefix As String = ""
                Select Case fMain.CurrentOkres.Typ
                    Case Place.enOkresTyp.placowy : Prefix = "PL"
                    Case Place.enOkresTyp.zlecenie : Prefix = "UZ"
                End Select
                ' The number is built as number/prefix/month/year. Number 7 in a payroll period in
                ' month 3 gives "7/PL/3/" plus the year; with an empty prefix both slashes stay,
                ' giving "7//3/" plus the year.
                Me.dsNumerStr.DefaultValue = Me.dsNR.DefaultValue & "/" & Prefix & "/" & Me._Month & "/" & Me._Year

        End Select

    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
        If Command = Lanlerix.Controls.Stale.CommandType.OK Then
            If Cancel = False Then
                ' GenerujListePlac reads dsDEFLISTA_ID.Value itself, so the definition must still
                ' be selected at this point. The selected index is then remembered so the next
                ' Edit can restore it and SaveSettings can store it on close.
                GenerujListePlac(CLng(Me.Manager.ParameterCollection.Item("@id").Value))
                ListaTypIndex = Me.dsDEFLISTA_ID.SelectedIndex
            End If
        End If

        ' On Edit the remembered index is pushed back into the combo, and any exception from that
        ' assignment is swallowed so the edit still goes ahead.
        Try
            If Command = Lanlerix.Controls.Stale.CommandType.Edit Then
                Me.dsDEFLISTA_ID.SelectedIndex = ListaTypIndex
            End If
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Returns True for Add and Print and False for every other operation.
    ''' </summary>
    Default Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Select Case Operation
                Case Lanlerix.Controls.Stale.Allow.Add, Lanlerix.Controls.Stale.Allow.Print
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property


    ''' <summary>
    ''' Edit mode disables the preview button and shows the contract type selector, and leaving edit
    ''' mode reverses both. Whether the selector is enabled is decided separately by the
    ''' dsDEFLISTA_ID handler.
    ''' </summary>
    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        btnPreviev.Enabled = Not EditMode
        Me.dsUZtyp.Visible = EditMode
    End Sub

#End Region

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' PlaceLogic fills the manager before AddControls registers this form's controls with it.
        Me.PlaceLogic.ListyPlacFillManager(Me.Manager)
        Me.Manager.AddControls(Me)

        ' Three view filters with keys "0", "1" and "2"; Execute turns the chosen key into the
        ' numeric filter it passes to PlaceLogic.
        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Listy płac", "1", 0, True, True)
            .Commands.Add("Umowy zlecenia", "2", 0, True, True)
            .Enabled = True
        End With

        ' The definition combo gets PlaceLogic's template list. Its selected Value is what the
        ' selection handler and GenerujListePlac branch on.
        Me.dsDEFLISTA_ID.SetData(Me.PlaceLogic.WzoryList(), False)
        ' Contract types come from the dictionary file, with a row keyed 0 and captioned
        ' "Wszystkie" appended at the end. That makes 0 one of the values dsUZtyp can pass to
        ' UZObliczoneOkresGet and UZObliczoneNumeryGet. Setting newrow(0) and newrow(1) assumes
        ' the table has a key column followed by a caption column.
        Dim dic As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Dim tab As DataTable = dic.GetDictionaryTable("umowazlecenie.typ", "string")
        Dim newrow As DataRow = tab.NewRow
        newrow(0) = 0
        newrow(1) = "Wszystkie"
        tab.Rows.Add(newrow)

        Me.dsUZtyp.SetData(tab, False)
        ' Settings load after both combos have data, so ListaTypIndex and peselzamiastEtat are
        ' ready before the first Edit or generation.
        Me.LoadSettings()
    End Sub

    ''' <summary>
    ''' The handler is bound to three change events of the combo, so it may run several times per
    ''' selection, each time recomputing the name from scratch. Outside edit mode it returns at
    ''' once, so loading data or restoring the index while viewing never overwrites dsNAZWA.
    ''' </summary>
    Private Sub dsDEFLISTA_ID_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsDEFLISTA_ID.SelectedValueChanged, dsDEFLISTA_ID.SelectedIndexChanged, dsDEFLISTA_ID.SelectionChangeCommitted
        If Not Me.Manager.EditMode Then Exit Sub
        Dim Nazwa As String = "Lista płac"

        ' Value 1 gives "Lista płac (s)", 100 gives "Lista umów" with dsUZtyp enabled, and 1000 or
        ' more gives "Lista płac (def)". A value matching no case, such as 4 or 500, keeps "Lista
        ' płac" and leaves dsUZtyp's Enabled state as it was.
        Select Case Me.dsDEFLISTA_ID.Value
            Case 0
                Me.dsUZtyp.Enabled = False
            Case 1
                Nazwa &= " (s)"
                Me.dsUZtyp.Enabled = False
            Case 2
                Nazwa &= " (r)"
                Me.dsUZtyp.Enabled = False
            Case 3
                Nazwa &= " (p)"
                Me.dsUZtyp.Enabled = False
            Case 100
                Nazwa = "Lista umów"
                Me.dsUZtyp.Enabled = True
            Case Is >= 1000
                Nazwa &= " (def)"
                Me.dsUZtyp.Enabled = False
        End Select

        Me.dsNAZWA.Value = Nazwa
    End Sub


    ''' <summary>
    ''' Fills list ID with a caption row at position 0 and one row per qualifying employee at
    ''' positions 1, 2 and onward, showing a progress window throughout. The Finally block closes
    ''' the window and restores the cursor even when a query throws.
    ''' </summary>
    Private Sub GenerujListePlac(ByVal ID As Long)
        Me.Cursor = Cursors.WaitCursor
        ' The reset stops ListaPlacColumnCount from reusing a count left by an earlier generation;
        ' the caption call below sets it again for a defined list.
        ListDefiniowanaCols = 0
        Dim dt As DataTable
        Dim mess As New Lanlerix.frmMessage
        Try
            mess.ShowMessage("Inicjalizacja danych", 0)

            Dim dr As DataRow
            Dim index As Integer
            Dim proc As Integer = 0

            Dim KadryLogic As New Kadry
            Dim OkresID As Long = fMain.CurrentOkresID
            ' ListaTyp is the selected definition's value: 0–3 are built-in payroll layouts, 100
            ' is the contract list, and 1000 or more is a stored definition fetched by that value.
            Dim ListaTyp As Integer = CInt(Me.dsDEFLISTA_ID.Value)

            ' Employees come from the group chosen on fMain, always excluding pracodawca_typ 1.
            ' Types below 100, and defined lists in a payroll or PlacViaUmowaZlecenie period, pass
            ' 4 as the second argument. Type 100, 101–999 and defined lists in any other period
            ' pass 5.
            If ListaTyp < 100 Then
                dt = KadryLogic.PracownicyIDFromGroupFIltr(fMain.PracownicyWybor1.CurrentGroupID, 4, Now, OkresID, "pracownicy.pracodawca_typ<>1")
            Else
                If ListaTyp >= 1000 And (fMain.CurrentOkres.Typ = Place.enOkresTyp.placowy Or fMain.CurrentOkres.Typ = Place.enOkresTyp.PlacViaUmowaZlecenie) Then
                    dt = KadryLogic.PracownicyIDFromGroupFIltr(fMain.PracownicyWybor1.CurrentGroupID, 4, Now, OkresID, "pracownicy.pracodawca_typ<>1")
                ElseIf ListaTyp >= 1000 And (fMain.CurrentOkres.Typ = Place.enOkresTyp.zlecenie) Then
                    dt = KadryLogic.PracownicyIDFromGroupFIltr(fMain.PracownicyWybor1.CurrentGroupID, 5, Now, OkresID, "pracownicy.pracodawca_typ<>1")
                Else
                    dt = KadryLogic.PracownicyIDFromGroupFIltr(fMain.PracownicyWybor1.CurrentGroupID, 5, Now, OkresID, "pracownicy.pracodawca_typ<>1")
                End If
            End If

            ' Employee rows are numbered from 1, and the number advances only when a row is
            ' actually produced.
            index = 1
            ' Each employee adds an equal share of 100 to the progress value: 3 employees give
            ' CInt(100/4) = 25, so progress reads 25, 50, 75. The +1 keeps the divisor at least 1
            ' for an empty group, where v becomes 100 and the loop never runs. CInt rounds half to
            ' even, and 100/7 gives 14.
            Dim v As Integer = CInt(100 / (dt.Rows.Count + 1))
            ' The caption row is built with PracID 0. For a defined list this call also decodes
            ' the definition into _kolumny and sets ListDefiniowanaCols, which every employee call
            ' below depends on.
            Dim Zmienne As ArrayList = ListaPlacGetValuesForPrac(0, 0, ListaTyp)
            ' Only a defined list passes its type with the caption row; every other caption row
            ' and every employee row pass 0 as the last argument.
            If ListaTyp >= 1000 Then
                Me.PlaceLogic.ListaPlacGenerateForPrac(ID, 0, 0, Zmienne, ListaTyp)
            Else
                Me.PlaceLogic.ListaPlacGenerateForPrac(ID, 0, 0, Zmienne, 0)
            End If
            Dim PracID As Long
            ' The first column of each row must hold the employee id.
            For Each dr In dt.Rows
                PracID = CLng(dr(0))
                ' Each employee call gets the period id read from fMain when generation started.
                Zmienne = ListaPlacGetValuesForPrac(PracID, OkresID, ListaTyp)
                ' Nothing comes back only for the contract list when the employee's Brutto is 0.
                ' Such employees get no row and use up no number, so numbering stays consecutive.
                If Not Zmienne Is Nothing Then
                    ' Overwrites the empty placeholder in column 0 with the row number.
                    Zmienne.Item(0) = index
                    Me.PlaceLogic.ListaPlacGenerateForPrac(ID, index, PracID, Zmienne, 0)
                    index += 1
                End If

                ' Progress moves for every employee read, skipped ones included, so the final
                ' value does not depend on how many were skipped.
                proc += v
                mess.ShowMessage("Zaawansowanie procesu", proc)
            Next
        Finally
            mess.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' With PracID 0 it returns the column captions for list type Typ; otherwise it returns one
    ''' value per column for that employee in OkresID. Values line up with captions by position.
    ''' Types 0–3 give 29, 19, 39 and 53 entries and type 100 value rows give 13, matching
    ''' ListaPlacColumnCount. A Typ matching no case returns an empty list, not Nothing.
    ''' </summary>
    Private Function ListaPlacGetValuesForPrac(ByVal PracID As Long, ByVal OkresID As Long, ByVal Typ As Integer) As ArrayList
        Dim ret As New ArrayList
        ' Used only by the attendance items, kind O, of defined lists.
        Dim czas As New CzasPracy
        Dim index As Integer

        Select Case Typ
            ' Captions and values are built by separate Select blocks whose groupings differ. For
            ' type 0, the first caption block adds four entries and the first value block adds
            ' two, and the running totals meet again after the next value block. Any new caption
            ' needs a value at the same position, or every later column shifts.
            Case 0, 1, 2, 3 'to ścieżka dla listy płac
                If PracID = 0 Then
                    ret.Add("LP")
                    ret.Add("Nazwisko")
                    ret.Add("Imie")
                    ret.Add("Za okres")

                    ' The fifth caption follows the same switch as the fifth value, so the two
                    ' change together.
                    If peselzamiastEtat Then ret.Add("PESEL") Else ret.Add("Wymiar etatu")

                    Select Case Typ
                        Case 3
                            ret.Add("Dni robocze")
                            ret.Add("Dni przepr.")
                            ret.Add("Godz. przepr.")
                            ret.Add("Dni chor.")
                            ret.Add("Dni urlopu")
                            ret.Add("Zasadnicza")
                            ret.Add("Nadgodziny")
                            ret.Add("Premie")
                            ret.Add("Dodatki/p.nocna")
                            ret.Add("Fund. soc.")
                            ret.Add("Rycz. kilom.")
                            ret.Add("Ekwiw. Urlop")
                            ret.Add("Ekwiwalenty inne")
                        Case 2
                            ret.Add("Zasadnicza")
                            ret.Add("Nadgodziny")
                            ret.Add("Premie")
                            ret.Add("Dodatki/p.nocna")
                            ret.Add("Fund. soc.")
                            ret.Add("Rycz. kilom.")
                            ret.Add("Ekwiwalenty")
                        Case 0
                            ret.Add("Zasadnicza")
                            ret.Add("Nadgodziny")
                            ret.Add("Premie")
                            ret.Add("Dodatki/p.nocna")
                        Case 1
                            ret.Add("Zasadnicza")
                            ret.Add("Premie/Dodat.")
                    End Select

                    Select Case Typ
                        Case 3
                            ret.Add("Urlopowe wyn")
                            ret.Add("Wyn. chorob.")
                        Case 0, 2
                            ret.Add("Urlopowe w/e")
                            ret.Add("Wyn. chorob.")
                        Case 1
                            ret.Add("Urlop/Chor.")
                    End Select

                    Select Case Typ
                        Case 2, 3
                            ret.Add("Zas. chor./rehab.")
                            ret.Add("Zas. mac./opiek.")
                            ret.Add("Zas. pielęg.")
                            ret.Add("Zas. rodz.")
                            ret.Add("Dod. z.rodz")
                        Case 0
                            ret.Add("Zas. inne")
                            ret.Add("Zas. rodzinne")
                        Case 1
                            ret.Add("Zasiłki")
                    End Select

                    ' Brutto is added for all four types, at position 14, 10, 20 and 26 for types
                    ' 0, 1, 2 and 3.
                    ret.Add("Brutto")

                    Select Case Typ
                        Case 3
                            ret.Add("Podst.em/rent")
                            ret.Add("Podst.chor/wyp")
                            ret.Add("Skł. emeryt.")
                            ret.Add("Skł. rent.")
                            ret.Add("Skł. chorob.")
                            ret.Add("Skł. razem")
                            ret.Add("Skł. FP")
                            ret.Add("Skł. FGŚP")
                            ret.Add("Skł. emer.(P)")
                            ret.Add("Skł. rent.(P)")
                            ret.Add("Skł. wyp.(P)")
                        Case 0, 2
                            ret.Add("Podst. em/rent")
                            ret.Add("Podst. chor/wyp")
                            ret.Add("Skł. emeryt.")
                            ret.Add("Skł. rent.")
                            ret.Add("Skł. chorob.")
                        Case 1
                            ret.Add("Podst. ZUS")
                            ret.Add("Skł. społ.")
                    End Select

                    Select Case Typ
                        Case 2, 3
                            ret.Add("Koszty UP")
                            ret.Add("Dochód")
                            ret.Add("Podst.opodatk.")
                            ret.Add("Podatek")
                            ret.Add("Ulga")
                        Case 0
                            ret.Add("Koszty UP")
                            ret.Add("Podst.opodatk.")
                            ret.Add("Podatek")
                            ret.Add("Ulga")
                        Case 1
                            ret.Add("Koszty UP")
                            ret.Add("Ulga")
                    End Select

                    Select Case Typ
                        Case 3
                            ret.Add("Podst. zdrow.")
                            ret.Add("Skł. zdrow.")
                            ret.Add("Skł. zdrow.od.")
                            ret.Add("Zal. na podat.")
                        Case 0, 2
                            ret.Add("Podst. zdrow.")
                            ret.Add("Skł. zdrow.")
                            ret.Add("Zal. na podat.")
                        Case 1
                            ret.Add("Skł. zdrow.")
                            ret.Add("Zal. na podat.")
                    End Select

                    Select Case Typ
                        Case 3
                            ret.Add("Ubezpiecz.")
                            ret.Add("Komornik")
                            ret.Add("Pożyczki")
                            ret.Add("Zaliczki")
                            ret.Add("Inne potrąc.")
                        Case 2
                            ret.Add("Ubezpiecz.")
                            ret.Add("Komornik")
                            ret.Add("Pożycz./Zalicz.")
                            ret.Add("Inne potrąc.")
                        Case 0, 1
                            ret.Add("Ubezpiecz.")
                            ret.Add("Inne potrąc.")
                    End Select

                    Select Case Typ
                        Case 3
                            ret.Add("ROR")
                            ret.Add("Do wypłaty")
                        Case 2
                            ret.Add("Do wypłaty")
                            ret.Add("ROR")
                        Case 0, 1
                            ret.Add("Do wypłaty")
                    End Select
                Else 'gdy mamy dane to je generujemy
                    ' The data row leaves column 0 empty for GenerujListePlac to number, then adds
                    ' surname, first name and the period as year-month. The period text comes from
                    ' _Year and _Month of the last refresh, not from OkresID.
                    Dim PracL As New Kadry.cPracownik(PracID)

                    ret.Add("")
                    ret.Add(PracL.Nazwisko)
                    ret.Add(PracL.Imie)
                    ret.Add(_Year & "-" & _Month)

                    If peselzamiastEtat Then ret.Add(PracL.PESEL) Else ret.Add(PracL.WymiarEtatuString)

                    ' Every value below is a Decimal from ObliczonyGetSuma for this employee and
                    ' period. The numeric overload selects components by one traktuj_jako number,
                    ' while the string overload receives a ready traktuj_jako IN (...) filter.
                    Dim wartosc As Decimal
                    Select Case Typ
                        Case 3 'dla listy kadrowej dni i godziny i inny uklad kolumn
                            'LP, tak powinno być ImieNazwisko, Za okres, Dni/godz ewident, Dni/godz przep., 
                            'dni choroba, dni urlopu, zasadnic, Nadg., Premie, Dodatki, Fundusz socjalny
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 2, Place.enSkladnikWg.TraktujJako, "")
                            ' Type 3 adds seven values here against thirteen captions in its first
                            ' caption block; its next value block supplies the other six.
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 4, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 8, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 22, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 21, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 131, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 176, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                        ' Types 0 and 2 add two values here, and their next block adds two for
                        ' type 0 or five for type 2, matching four and seven captions.
                        Case 0, 2
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 131, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 176, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                        ' Type 1 adds both components into one value; with the one value from the
                        ' next block, that covers its two captions.
                        Case 1 'zlecenia i umowy o pracę
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 131, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 176, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                    End Select


                    ' The same component numbers recur across types, and types with fewer columns
                    ' add them together: type 1 sums all seven here into one entry, while type 2
                    ' spreads them over five.
                    Select Case Typ
                        Case 0 'sumy w lista płac
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 174, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 215, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 216, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 175, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 178, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 180, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 181, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                        Case 1
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 174, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 216, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 215, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 175, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 178, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 180, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 181, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                        Case 2
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 174, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 216, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 215, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 175, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 178, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 180, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 181, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                        Case 3
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 174, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 216, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 215, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 175, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 178, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 180, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 161, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 181, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                    End Select

                    Select Case Typ
                        Case 3
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 83, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            ' Repeating 82 in the IN list does not change which rows match.
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 79 & "," & 80 & "," & 82 & "," & 82 & "," & 162 & "," & 81 & ")", -1D)
                            ret.Add(wartosc)
                        Case 0, 2
                            ' MaxKol is the constant 83, so this filter reads traktuj_jako IN
                            ' (83,161). Changing MaxKol to resize the definition arrays would also
                            ' change this filter.
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & MaxKol & "," & 161 & ")", -1D)
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 79 & "," & 80 & "," & 82 & "," & 82 & "," & 162 & "," & 81 & ")", -1D)
                            ret.Add(wartosc)
                        Case 1
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & MaxKol & "," & 161 & ")", -1D)
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 79 & "," & 80 & "," & 82 & "," & 82 & "," & 162 & "," & 81 & ")", -1D)
                            ret.Add(wartosc)
                    End Select

                    Select Case Typ
                        Case 2, 3
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 132 & "," & 133 & "," & 134 & "," & 163 & "," & 137 & "," & 138 & "," & 185 & ")", -1D)
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 136 & "," & 135 & ")", -1D)
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 220 & "," & 221 & "," & 222 & "," & 223 & ")", -1D)
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 122, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 112, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 170 & "," & 172 & "," & 168 & "," & 171 & "," & 169 & "," & 167 & ")", -1D)
                            ret.Add(wartosc)
                        Case 0
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 132 & "," & 133 & "," & 134 & "," & 163 & "," & 137 & "," & 138 & "," & 185 & ")", -1D)
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 136 & "," & 135 & ")", -1D)
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 122, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 220, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 221, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 223, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 222, Place.enSkladnikWg.TraktujJako, "")

                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 112, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 170 & "," & 172 & "," & 168 & "," & 171 & "," & 169 & "," & 167 & ")", -1D)
                            ret.Add(wartosc)
                        Case 1
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 132 & "," & 133 & "," & 134 & "," & 163 & "," & 137 & "," & 138 & "," & 185 & ")", -1D)
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 136 & "," & 135 & ")", -1D)
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 122, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 112, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 170 & "," & 172 & "," & 168 & "," & 171 & "," & 169 & "," & 167 & ")", -1D)
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, "traktuj_jako IN (" & 223 & "," & 222 & "," & 220 & "," & 221 & ")", -1D)
                            ret.Add(wartosc)
                    End Select

                    ' This single value lands at the Brutto caption's position for every type.
                    wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 45, Place.enSkladnikWg.TraktujJako, "")
                    ret.Add(wartosc)


                    Select Case Typ
                        Case 3
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 54, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 55, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 225, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 58, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 69, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 59, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 60, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 71, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 77, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 75, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 76, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 65, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 66, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 68, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                        Case 0, 2
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 54, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 55, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 225, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 58, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 69, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 59, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 60, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 71, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                        Case 1
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 54, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 77, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                    End Select

                    Select Case Typ
                        Case 2, 3
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 43, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 197, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 35, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 36, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 37, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 44, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                        Case 0
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 43, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 197, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 36, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 37, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 44, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                        Case 1
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 43, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 197, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 44, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                    End Select

                    Select Case Typ
                        Case 3
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 56, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 62, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 154, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 39, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                        Case 0, 2
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 56, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 62, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 39, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                        Case 1
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 62, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 39, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                    End Select


                    Select Case Typ
                        Case 3
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 182, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 173, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 49, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 48, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 183, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 195, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 194, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                        Case 2
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 182, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 173, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 49, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 48, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 183, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 195, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 194, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)

                        Case 0, 1
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 182, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 173, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 49, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 48, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 183, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 195, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 194, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                    End Select

                    ' Types 3 and 2 add these two values in opposite order, mirroring their
                    ' captions: type 3 lists ROR before Do wypłaty and type 2 after it.
                    Select Case Typ
                        Case 3
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 53, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 52, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                        Case 2
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 52, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 53, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                        Case 0, 1
                            wartosc = PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 52, Place.enSkladnikWg.TraktujJako, "")
                            wartosc += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 53, Place.enSkladnikWg.TraktujJako, "")
                            ret.Add(wartosc)
                    End Select
                End If
            Case 100
                ' Positions 4 and 5 stay blank in both captions and data, so the money columns
                ' begin at the sixth position, the first one PreviewShow treats as numeric.
                If PracID = 0 Then
                    ret.Add("LP")
                    ret.Add("Nazwisko")
                    ret.Add("Imię")
                    ret.Add("")
                    ret.Add("")
                    ret.Add("Brutto,Vat")
                    ret.Add("Vat")
                    ret.Add("Brutto")
                    ret.Add("Koszty")
                    ret.Add("Skł. ZUS")
                    ret.Add("Skł.zdrow.")
                    ret.Add("Podatek")
                    ret.Add("Do wypł.")
                    ret.Add("Podpis")
                Else
                    Dim PracL As New Kadry.cPracownik(PracID)
                    Dim pozycjazlecenie As Place.structUmowaZlecenieWynagrodzenie
                    ' Contract figures for this employee and period are filtered by the type in
                    ' dsUZtyp, where 0 is the appended "Wszystkie" row.
                    pozycjazlecenie = PlaceLogic.UZObliczoneOkresGet(PracID, OkresID, CInt(Me.dsUZtyp.Value))
                    ' A zero Brutto returns Nothing, which GenerujListePlac treats as no row for
                    ' this employee.
                    If pozycjazlecenie.Brutto = 0 Then Return Nothing
                    ret.Add("")
                    ret.Add(PracL.Nazwisko)
                    ret.Add(PracL.Imie)

                    ret.Add("")
                    ret.Add("")

                    ret.Add(pozycjazlecenie.BruttoZVat)
                    ret.Add(pozycjazlecenie.Vat)
                    ret.Add(pozycjazlecenie.Brutto)

                    ret.Add(pozycjazlecenie.Koszty)
                    ret.Add(pozycjazlecenie.ZusSklUbezp)
                    ret.Add(pozycjazlecenie.Zuszdrowotne)
                    ret.Add(pozycjazlecenie.Podatek)
                    ret.Add(pozycjazlecenie.Netto)
                End If
            Case Is >= 1000
                'lista zdefiniowana
                If PracID = 0 Then
                    ' The definition row must contain cols and val1 through valN, none of them
                    ' null, because CStr throws on a database null. cols is kept in
                    ' ListDefiniowanaCols for ListaPlacColumnCount and the employee loop. It must
                    ' not exceed MaxKol, 83, the size of _kolumny and _kolumnyNazwy.
                    Dim drl As DataRow = PlaceLogic.ListyPlacDef(Typ)
                    Me.ListDefiniowanaCols = CInt(drl("cols"))
                    index = 0
                    Dim Str As String
                    While index < Me.ListDefiniowanaCols
                        Str = CStr(drl("val" & (index + 1)))
                        Me.KolumnsDecode(Str, index)
                        index += 1
                    End While
                    ' Captions are the decoded names in definition order, so the caption row has
                    ' exactly ListDefiniowanaCols entries.
                    index = 0
                    While index < Me.ListDefiniowanaCols
                        ret.Add(Me._kolumnyNazwy(index))
                        index += 1
                    End While
                Else

                    'dane dla pracownika
                    Dim PracL As New Kadry.cPracownik(PracID)
                    ' The contract figures are fetched once per employee and shared by every Z
                    ' item below.
                    Dim pozycjazlecenie As Place.structUmowaZlecenieWynagrodzenie
                    pozycjazlecenie = PlaceLogic.UZObliczoneOkresGet(PracID, OkresID, CInt(Me.dsUZtyp.Value))
                    ' num and bank start empty, and they are what Z|-1 and Z|-2 items return as
                    ' text.
                    Dim num As String = ""
                    Dim bank As String = ""
                    PlaceLogic.UZObliczoneNumeryGet(num, bank, PracID, OkresID, CInt(Me.dsUZtyp.Value))

                    ' Columns 0–4 are fixed whatever the definition holds for them. Their decoded
                    ' items are never evaluated; only their names serve as captions.
                    ret.Add("")
                    ret.Add(PracL.Nazwisko)
                    ret.Add(PracL.Imie)
                    ret.Add(_Year & "-" & _Month)

                    If peselzamiastEtat Then ret.Add(PracL.PESEL) Else ret.Add(PracL.WymiarEtatuString)

                    Dim kolumna As Collection
                    Dim suma As Decimal
                    Dim tekst As String
                    ' Columns 5 up to ListDefiniowanaCols − 1 are computed from the caption call's
                    ' decoding. Without a preceding caption call, ListDefiniowanaCols stays 0
                    ' after the reset in GenerujListePlac and no column is computed.
                    For index = 5 To Me.ListDefiniowanaCols - 1
                        kolumna = Me._kolumny(index)
                        suma = 0
                        tekst = Nothing
                        ' Each item has the form KIND|argument, and a column's items are added
                        ' together, so "T|10" and "I|3" give the sum of both lookups. Blank items,
                        ' such as the empty piece a trailing # leaves, are skipped. An item with
                        ' no | makes tab(1) throw, and a non-numeric argument makes CLng or CInt
                        ' throw.
                        For Each Str As String In kolumna
                            If Str.Trim.Length > 0 Then
                                Dim tab() As String = Str.Split(CChar("|"))

                                Select Case tab(0) 'liczymy sume po "angazują ce się" tylko wartosci!!!
                                    ' S and unrecognised kinds show a message box and add nothing,
                                    ' and the column's remaining items are still processed.
                                    Case "S"
                                        MsgBox("Error type S in def")
                                    Case "I" 'indeks skladnika
                                        suma += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, CLng(tab(1)), Place.enSkladnikWg.Indeks, "")
                                    Case "T" 'traktuj jako
                                        suma += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, CLng(tab(1)), Place.enSkladnikWg.TraktujJako, "")
                                    Case "K" 'kod, nie wiem czy muszi byc string
                                        ' K passes the code as text and 0 as the number, so the
                                        ' lookup is by code.
                                        suma += PlaceLogic.ObliczonyGetSuma(PracID, OkresID, 0, Place.enSkladnikWg.Kod, tab(1))
                                    Case "Z" 'zlecenie
                                        Select Case tab(1)
                                            Case "-1" 'numer 1
                                                ' The contract number and the bank become this
                                                ' column's value as text, in place of its sum, so
                                                ' the row keeps one entry per column.
                                                tekst = num
                                            Case "-2" 'bank
                                                ' If a column holds both -1 and -2, the later item
                                                ' wins, and any sum collected in that column is
                                                ' dropped in favour of the text.
                                                tekst = bank
                                            Case Else
                                                suma += PlaceLogic.UzObliczoneGetWartosc(CInt(tab(1)), pozycjazlecenie)
                                        End Select
                                    Case "O"
                                        ' O items read attendance values for the employee in _Year
                                        ' and _Month, passing SystemGodzinowy on unchanged.
                                        suma += czas.ObecSkladnikiGetValue(PracID, CInt(tab(1)), _Year, _Month, SystemGodzinowy)
                                    Case Else
                                        MsgBox("Error type")
                                End Select
                            End If
                        Next Str

                        ' Each column gets exactly one entry: the text when a Z|-1 or Z|-2 item
                        ' set it, otherwise the Decimal sum, which is 0 for a column with no
                        ' items.
                        If tekst Is Nothing Then ret.Add(suma) Else ret.Add(tekst)

                    Next index

                End If
        End Select

        ' Every branch reaches this return except a zero-Brutto contract row.
        Return ret
    End Function


    ''' <summary>
    ''' For built-in types the count is fixed and matches the entries ListaPlacGetValuesForPrac
    ''' produces. A defined type uses the cached ListDefiniowanaCols when it is set, otherwise cols
    ''' from the definition with id ID. Any other Typ, such as 4 or 500, returns 0.
    ''' </summary>
    Public ReadOnly Property ListaPlacColumnCount(ByVal Typ As Integer, ByVal ID As Long) As Integer
        Get
            Dim Ret As Integer
            Select Case Typ
                Case 0 ' lista placowa
                    Ret = 29
                Case 1
                    Ret = 19
                Case 2
                    Ret = 39
                Case 3
                    Ret = 53
                Case 100
                    Ret = 13
                Case Is >= 1000
                    If ListDefiniowanaCols > 0 Then
                        Ret = Me.ListDefiniowanaCols
                    Else
                        Dim drl As DataRow = PlaceLogic.ListyPlacDef(ID)
                        Ret = CInt(drl("cols"))
                    End If
            End Select

            Return Ret
        End Get
    End Property


    ''' <summary>
    ''' Splits one definition entry of the form Name#item#item on #. The first piece becomes the
    ''' column name at Index and the rest go into a new Collection at the same Index.
    ''' "Suma#T|10#I|3" gives the name "Suma" and items "T|10" and "I|3", while "Suma#" gives one
    ''' blank item that evaluation skips. Index must stay below MaxKol.
    ''' </summary>
    Private Sub KolumnsDecode(ByVal Str As String, ByVal Index As Integer)
        ' An empty entry or a lone # gives a blank name and no items, so that column sums to 0.
        If Str = "" Or Str = "#" Then
            Me._kolumnyNazwy(Index) = ""
            Me._kolumny(Index) = New Collection
        Else
            Dim kolumny() As String = Str.Split(CChar("#"))
            Dim Aidx As Integer

            Me._kolumnyNazwy(Index) = kolumny(0)
            Dim useCol As New Collection
            For Aidx = 1 To kolumny.Length - 1
                useCol.Add(kolumny(Aidx))
            Next Aidx
            Me._kolumny(Index) = useCol
        End If
    End Sub


#Region " Preview "

    Const Fmt As String = "### ### ##0.00"
    ''' <summary>
    ''' MaxKol sizes both definition arrays, indexes 0 to 82. It is also used as a number inside the
    ''' traktuj_jako filters of ListaPlacGetValuesForPrac.
    ''' </summary>
    Const MaxKol As Integer = 83
    ''' <summary>
    ''' Item lists and names of the definition decoded last. KolumnsDecode writes them during a
    ''' caption call, and the employee calls that follow read them.
    ''' </summary>
    Private _kolumny(MaxKol - 1) As Collection

    Private _kolumnyNazwy(MaxKol - 1) As String
    ''' <summary>
    ''' Column count of the decoded definition, where 0 means not decoded and makes
    ''' ListaPlacColumnCount fall back to the stored definition. GenerujListePlac and PreviewShow
    ''' both reset it.
    ''' </summary>
    Private ListDefiniowanaCols As Integer = 0

    ''' <summary>
    ''' These equal the separators that KolumnsDecode and the item parser use as literals.
    ''' </summary>
    Private Const Sep1 As String = "#"
    Private Const Sep2 As String = "|"
    ''' <summary>
    ''' True while the preview grid is shown; btnPreviev_Click flips it.
    ''' </summary>
    Private Preview As Boolean = False
    ''' <summary>
    ''' Index of the definition last used for generation. Edit restores it, closing saves it, and
    ''' LoadSettings reads it back with 0 as the default.
    ''' </summary>
    Private ListaTypIndex As Integer = 0

    Private Sub btnPreviev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviev.Click
        If Me.Manager.ParameterCollection.Item("@id").Value = 0 Then Exit Sub
        Preview = Not Preview

        Select Case Preview
            Case True
                btnPreviev.Text = "Zamknij podgląd listy płac"
                btnPreviev.Top = 8
                btnPreviev.BringToFront()
                Me.DsGridList.Visible = True
                PreviewShow()
            Case False
                btnPreviev.Text = "Podgląd listy płac"
                btnPreviev.Top = 40
                btnPreviev.SendToBack()
                Me.DsGridList.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds DsGridList from the stored list: captions from ListaPlacGetHeaders, one grid row
    ''' per stored detail row, then a total row from ListaPlacGetSum. Cells are read as val1 through
    ''' valColCnt, so the header, detail and sum rows must supply that many val columns.
    ''' </summary>
    Private Sub PreviewShow()
        Dim ListID As Long = CLng(Me.Manager.ParameterCollection.Item("@id").Value)
        Dim HeaderDr As DataRow = PlaceLogic.ListaPlacGetHeaders(ListID)

        Dim I, Y As Integer
        Dim ListPl As Place.structListaPlac = PlaceLogic.ListaPlacGet(ListID)
        ' Resetting here makes a defined list's count come from its stored definition, not from
        ' whichever definition was decoded last.
        ListDefiniowanaCols = 0
        Dim ColCnt As Integer = ListaPlacColumnCount(ListPl.DefListaTyp, ListPl.DefListaID)

        Dim Aln As HorizontalAlignment
        Dim m As Integer

        With Me.DsGridList
            .NoRefresh = True
            With .Columns
                .Clear()
                For I = 1 To ColCnt
                    ' Column 1 is 20 wide, columns 2 and 3 are 150 and 100, and the rest are 80.
                    ' Columns 1 to 5 are left-aligned text; from column 6 on they are
                    ' right-aligned Decimal.
                    Select Case I
                        Case 1 : m = 20 : Aln = HorizontalAlignment.Left
                        Case 2 : m = 150 : Aln = HorizontalAlignment.Left
                        Case 3 : m = 100 : Aln = HorizontalAlignment.Left
                        Case 4, 5 : m = 80 : Aln = HorizontalAlignment.Left
                        Case Else : m = 80 : Aln = HorizontalAlignment.Right
                    End Select

                    Select Case I
                        Case 1, 2, 3, 4, 5
                            ' A null caption is shown as "Pusta".
                            .Add(CStr(Lanlerix.Common.ADONET.CorrectNull(HeaderDr("val" & I), "Pusta")), m, Aln)
                        Case Else
                            .Add(CStr(Lanlerix.Common.ADONET.CorrectNull(HeaderDr("val" & I), "Pusta")), m, GetType(Decimal), Aln)
                    End Select
                Next I
            End With


            Dim Rows As String()
            Dim dt As DataTable = PlaceLogic.ListaPlacGetDetail(ListID)


            Dim Col As dsGrid.dsGridItemCollection
            Col = .Items
            Col.Clear()

            ' Rows has ColCnt + 1 slots, of which 0 to ColCnt − 1 are filled. The first five are
            ' always written, so ColCnt must be at least 4 for them to fit.
            ReDim Rows(ColCnt)
            For I = 0 To dt.Rows.Count - 1
                For Y = 1 To 5
                    ' Null text cells become an empty string and null numeric cells 0, so every
                    ' grid cell gets a value.
                    Rows(Y - 1) = CStr(Lanlerix.Common.ADONET.CorrectNull(dt.Rows(I)("val" & Y), ""))

                Next
                For Y = 6 To ColCnt
                    Rows(Y - 1) = CStr(Lanlerix.Common.ADONET.CorrectNull(dt.Rows(I)("val" & Y), 0))
                Next Y
                ' Item keys are the zero-based row numbers as text.
                Col.Add(New dsGrid.dsGridItem(CStr(I), Rows))
            Next I

            'wiersz sumy
            HeaderDr = PlaceLogic.ListaPlacGetSum(ListID, -1, -1)
            For Y = 1 To 5
                Rows(Y - 1) = CStr(Lanlerix.Common.ADONET.CorrectNull(HeaderDr("val" & Y), ""))
            Next
            For Y = 6 To ColCnt
                Rows(Y - 1) = CStr(Lanlerix.Common.ADONET.CorrectNull(HeaderDr("val" & Y), 0))
            Next Y
            Col.Add(New dsGrid.dsGridItem(CStr(I), Rows))

        End With

        ' NoRefresh stays True while columns and items are added and is cleared only after
        ' autosizing.
        Me.DsGridList.subAutosize(True)
        Me.DsGridList.NoRefresh = False
    End Sub

#End Region

#Region " Settings "

    ''' <summary>
    ''' Settings live in KadrySettings.xml under the category listyplac.
    ''' </summary>
    Private Const Category As String = "listyplac"
    Dim ini As New VariableInFile("KadrySettings.xml")

    ''' <summary>
    ''' Only the definition index is written; pesel.etat is read but never saved by this form.
    ''' </summary>
    Private Sub SaveSettings()
        ini.SetVariable(Category, "deflistaid.default", CStr(ListaTypIndex))
    End Sub

    Private Sub LoadSettings()

        ' Missing keys default to index 0 and False. A stored value that is not a number or a
        ' boolean makes CInt or CBool throw during form load.
        ListaTypIndex = CInt(ini.GetVariable(Category, "deflistaid.default", CStr(0)))
        peselzamiastEtat = CBool(ini.GetVariable(Category, "pesel.etat", CStr(False)))
    End Sub

    ''' <summary>
    ''' Settings are saved before the base close handling runs.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        SaveSettings()
        MyBase.OnClosed(e)
    End Sub
#End Region

End Class
