Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Controls
Imports KadryApplication.Controls

''' <summary>
''' Bills (rachunki) of one civil contract of the selected employee, in the selected pay period.
''' The contract comes from frmPlaceUmowyZlecenia ("show" with its id) or from the contract list.
''' </summary>
Partial Public Class frmPlaceUmowyZleceniaRachunki
    Inherits BaseFormSplit

    Private PlaceLogic As New Place
    Private CriterionRefresh As Boolean = True
    Private _PracID As Long
    Private _UmowaID As Long
    Private _Data As Date

    ''' <summary>
    ''' Amounts of one bill. Brutto and the percentages go in, the rest is worked out by Oblicz.
    ''' </summary>
    Public Structure structRachunekKwoty
        Public Brutto As Decimal
        Public StawkaVat As Decimal
        Public Vat As Decimal
        Public BruttoZVat As Decimal
        Public Emer As Decimal
        Public Rent As Decimal
        Public Chor As Decimal
        Public ZusSkl As Decimal
        Public KosztyProc As Decimal
        Public Koszty As Decimal
        Public Podstawa As Decimal
        Public ZdrowNalicz As Decimal
        Public ZdrowOdlicz As Decimal
        Public PodatekProc As Decimal
        Public Podatek As Decimal
        Public Netto As Decimal
    End Structure

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Panel1.Height = 400
    End Sub

    ''' <summary>
    ''' The contract whose bills are shown; 0 when the employee has no contract. Read by PrintStart
    ''' for "umowa.zlecenie".
    ''' </summary>
    Public ReadOnly Property UmowaID() As Long
        Get
            Return _UmowaID
        End Get
    End Property

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                _Data = fMain.DateTimePicker1.Value
                ' A changed employee drops the contract passed earlier.
                If _PracID <> fMain.PracownicyWybor1.CurrentID Then _UmowaID = 0
                _PracID = fMain.PracownicyWybor1.CurrentID
                If Parameters.Length > 0 AndAlso Val(Parameters(0)) > 0 Then _UmowaID = CLng(Parameters(0))

                CriterionRefresh = False
                FillList(PlaceLogic.UmowyZleceniaListShort(_PracID, _Data, "0"), lstUmowy)
                If _UmowaID <> 0 Then lstUmowy.SelectedIndex = SetIndexForID(_UmowaID, lstUmowy)
                If lstUmowy.SelectedIndex = -1 AndAlso lstUmowy.Items.Count > 0 Then lstUmowy.SelectedIndex = 0
                CriterionRefresh = True

                lblKryteria.Text = "Okres: " & fMain.CurrentOkresName & ", dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
                ShowForCriterion()
        End Select
    End Sub

    Private Sub ShowForCriterion()
        If lstUmowy.SelectedIndex = -1 Then
            _UmowaID = 0
        Else
            _UmowaID = CType(lstUmowy.SelectedItem, Item).ID
        End If

        Select Case ViewMode
            Case enViewMode.Detail
                Manager.ParameterCollection("@prac_id").Value = _PracID
                Manager.ParameterCollection("@umowa_id").Value = _UmowaID
                Manager.ParameterCollection("@OKRES_ID").Value = fMain.CurrentOkresID
                ' A bill is of the kind of its contract; with no contract 0, as the manager puts every parameter into its SQL.
                Manager.ParameterCollection("@rodzaj").Value = CInt(PlaceLogic.UmowyZleceniaGet(_UmowaID).Rodzaj)
                FillList(PlaceLogic.UmowyZleceniaRachunkiListShort(_PracID, _UmowaID, fMain.CurrentOkresID), False)
            Case enViewMode.List
                DsGridList.Fill(PlaceLogic.UmowyZleceniaRachunkiDataForGrid(_PracID, _UmowaID, fMain.CurrentOkresID))
        End Select
    End Sub

    Private Sub lstUmowy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUmowy.SelectedIndexChanged
        If CriterionRefresh Then ShowForCriterion()
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        If Command = Lanlerix.Controls.Stale.CommandType.Add Then
            If _UmowaID = 0 Then
                MsgBox("Brak umowy której miałby dotyczyć rachunek", MsgBoxStyle.Exclamation, "Brak umowy")
                Cancel = True
                Exit Sub
            End If
            If fMain.CurrentOkresID <= 0 Then
                MsgBox("Konieczne jest wybranie okresu rozliczeniowego", MsgBoxStyle.Exclamation, "Brak okresu")
                Cancel = True
                Exit Sub
            End If
            TabControl1.SelectedIndex = 0
            PodpowiedzZUmowy()
        End If

        ' The amounts are worked out again from the gross before every save.
        If Command = Lanlerix.Controls.Stale.CommandType.OK AndAlso Manager.EditMode Then Przelicz()

        MyBase.CommandClick(Command, OptionalParameter, Cancel)
    End Sub

    ''' <summary>
    ''' A new bill takes its kind, subject, dates and number from the contract and the period.
    ''' </summary>
    Private Sub PodpowiedzZUmowy()
        Dim Umowa As Place.structUmowaZlecenie = PlaceLogic.UmowyZleceniaGet(_UmowaID)
        Dim Okres As Place.structOkres = fMain.CurrentOkres
        Dim Nr As Integer = PlaceLogic.UmowyZleceniaRachunkiGetNextNumber(_PracID, Okres.Rok)

        dsTEMAT.DefaultValue = Umowa.Temat
        dsNR.DefaultValue = Nr
        dsNUMER.DefaultValue = Nr & "/" & Okres.Rok
        dsDATARozpoczecia.DefaultValue = Umowa.DataOD
        dsDATAZakonczenia.DefaultValue = Umowa.DataDo
        dsDATADokumentu.DefaultValue = _Data.ToShortDateString
        dsKWOTA_kosztyproc.DefaultValue = Math.Round(PlaceLogic.StalaFinansowaGet(Place.enStaleFinansowe.koszty_uzyskania_przychodu_uz, _Data, False) * 100, 2)
        dsKWOTA_Podatekproc.DefaultValue = Math.Round(PlaceLogic.StalaFinansowaGet(Place.enStaleFinansowe.podatek_procent_1, _Data, False) * 100, 2)
    End Sub

    ''' <summary>
    ''' Works out the bill in the open record from its gross, the contract's insurance and the
    ''' financial constants valid on the document date.
    ''' </summary>
    Private Sub Przelicz()
        Dim NaDzien As Date = _Data
        If IsDate(dsDATADokumentu.Text) Then NaDzien = CDate(dsDATADokumentu.Text)
        Dim Umowa As Place.structUmowaZlecenie = PlaceLogic.UmowyZleceniaGet(_UmowaID)

        Dim k As New structRachunekKwoty
        k.Brutto = DecValue(dsKWOTA_brutto)
        k.StawkaVat = DecValue(dsKWOTA_stawkavat)
        k.KosztyProc = DecValue(dsKWOTA_kosztyproc)
        k.PodatekProc = DecValue(dsKWOTA_Podatekproc)

        Dim Stawka As Func(Of Place.enStaleFinansowe, Boolean, Decimal) = _
            Function(s, Ubezp) If(Ubezp, PlaceLogic.StalaFinansowaGet(s, NaDzien, False), 0D)

        k = Oblicz(k, Stawka(Place.enStaleFinansowe.ubezpieczenie_emerytalne_procent, Umowa.UbezpSpol_EMER) / 2, _
                   If(Umowa.UbezpSpol_RENT, 0.015D, 0D), _
                   Stawka(Place.enStaleFinansowe.ubezpieczenie_chorobowe_procent, Umowa.UbezpSpol_CHOR), _
                   Stawka(Place.enStaleFinansowe.ubezpieczenie_zdrowotne_procent, Umowa.UbezpSpol_ZDROW), _
                   Stawka(Place.enStaleFinansowe.ubezpieczenie_zdrowotne_procent_2, Umowa.UbezpSpol_ZDROW))

        dsKWOTA_vat.Value = k.Vat
        dsKWOTA_bruttozvat.Value = k.BruttoZVat
        dsKWOTA_zussklubezp.Value = k.ZusSkl
        dsKWOTA_koszty.Value = k.Koszty
        dsKWOTA_podstopodatkowania.Value = k.Podstawa
        dsKWOTA_zuszdrowotne.Value = k.ZdrowNalicz
        dsKWOTA_podatek.Value = k.Podatek
        dsKWOTA_netto.Value = k.Netto
        If dsKWOTA_potracen.Text.Trim = "" Then dsKWOTA_potracen.Value = 0

        With Manager.ParameterCollection
            .Item("@ZUSSKL_emer").Value = k.Emer
            .Item("@ZUSSKL_rent").Value = k.Rent
            .Item("@ZUSSKL_rent2").Value = Grosz(k.Brutto * If(Umowa.UbezpSpol_RENT, 0.065D, 0D))
            .Item("@ZUSSKL_chor").Value = k.Chor
            .Item("@ZUSSKL_wyp").Value = Grosz(k.Brutto * Stawka(Place.enStaleFinansowe.ubezpieczenie_wypadkowe_procent, Umowa.UbezpSpol_WYPAD))
            .Item("@ZUSSKL_fp").Value = Grosz(k.Brutto * Stawka(Place.enStaleFinansowe.ubezpieczenie_fundusz_pracy_procent, Umowa.ubezpspol_FP))
            .Item("@ZUSSKL_fgsp").Value = Grosz(k.Brutto * Stawka(Place.enStaleFinansowe.ubezpieczenie_fundusz_gsp_procent, Umowa.ubezpspol_FGSP))
            .Item("@ZUSSKL_zdrownalicz").Value = k.ZdrowNalicz
            .Item("@ZUSSKL_zdrowodlicz").Value = k.ZdrowOdlicz
        End With
    End Sub

    Private Shared Function DecValue(ByVal Ctrl As Lanlerix.Controls.dsTextBox) As Decimal
        If IsNumeric(Ctrl.Text) Then Return CDec(Ctrl.Text)
        Return 0
    End Function

    ''' <summary>
    ''' Bill arithmetic. The contribution rates are fractions (0.0976), the cost and tax rates in
    ''' the structure are percents (20, 12). The employee's social contributions come off the gross;
    ''' costs are taken from what is left; the tax base and the tax are rounded to whole zloty, and
    ''' the deductible part of the health contribution lowers the tax down to zero at most.
    ''' </summary>
    Public Shared Function Oblicz(ByVal k As structRachunekKwoty, ByVal StawkaEmer As Decimal, ByVal StawkaRent As Decimal, _
                                  ByVal StawkaChor As Decimal, ByVal StawkaZdrow As Decimal, ByVal StawkaZdrowOdlicz As Decimal) As structRachunekKwoty
        k.Vat = Grosz(k.Brutto * k.StawkaVat / 100D)
        k.BruttoZVat = k.Brutto + k.Vat
        k.Emer = Grosz(k.Brutto * StawkaEmer)
        k.Rent = Grosz(k.Brutto * StawkaRent)
        k.Chor = Grosz(k.Brutto * StawkaChor)
        k.ZusSkl = k.Emer + k.Rent + k.Chor

        Dim PoZus As Decimal = k.Brutto - k.ZusSkl
        k.Koszty = Grosz(PoZus * k.KosztyProc / 100D)
        k.Podstawa = Math.Round(PoZus - k.Koszty, 0, MidpointRounding.AwayFromZero)
        If k.Podstawa < 0 Then k.Podstawa = 0
        k.ZdrowNalicz = Grosz(PoZus * StawkaZdrow)
        k.ZdrowOdlicz = Math.Min(Grosz(PoZus * StawkaZdrowOdlicz), k.ZdrowNalicz)

        Dim PodatekPrzed As Decimal = Grosz(k.Podstawa * k.PodatekProc / 100D)
        If k.ZdrowOdlicz > PodatekPrzed Then k.ZdrowOdlicz = PodatekPrzed
        k.Podatek = Math.Round(PodatekPrzed - k.ZdrowOdlicz, 0, MidpointRounding.AwayFromZero)
        k.Netto = k.Brutto - k.ZusSkl - k.ZdrowNalicz - k.Podatek
        Return k
    End Function

    Private Shared Function Grosz(ByVal v As Decimal) As Decimal
        Return Math.Round(v, 2, MidpointRounding.AwayFromZero)
    End Function

    Private Sub cmdPrzelicz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrzelicz.Click
        Przelicz()
    End Sub

    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        MyBase.ChangeEditMode(EditMode)
        cmdPrzelicz.Enabled = EditMode
        lstUmowy.Enabled = Not EditMode
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PlaceLogic.UmowyZleceniaRachunkiFillManager(Manager)
        Manager.AddControls(Me.TabPage1, Me.TabPage2)
        PlaceLogic.UmowyZleceniaRachunkiInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Enabled = False
        End With

        dsformaplatnosci.SetData(New String() {"Gotówka", "Przelew"}, New String() {"0", "1"})
        dspodatek_zryczaltowany_typ.SetData(New String() {"Nie", "Tak", "Tak - nierezydent"}, New String() {"0", "1", "2"})
        ' A new bill is paid in cash and not flat-rate unless chosen: the bill's printout and the payout
        ' totals read formaplatnosci 0 or 1, the PIT queries podatek_zryczaltowany_typ=0.
        dsformaplatnosci.DefaultValue = "0"
        dspodatek_zryczaltowany_typ.DefaultValue = "0"
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        Try
            TabControl1.Width = Panel1.Width - 2 * TabControl1.Left
            TabControl1.Height = Panel1.Height - 2 * TabControl1.Top
            lstUmowy.Left = ListBox1.Left + ListBox1.Width + 8
            Label1.Left = lstUmowy.Left
        Catch
        End Try
    End Sub
End Class
