' Manages one employee's contracts for the year taken from the main form's date picker, either as
' a grid (list view) or as a detail editor with a short list of entries and their bills. Execute
' records the employee and date on "show" or "refresh" and loads data through the Place logic
' object. ShowDetail and the Add command reuse those stored values, so they act on whatever
' employee was selected at the last refresh. In detail mode, the next contract number and the
' social-insurance checkbox defaults are proposed from that employee's record. The bills form can
' be opened from a button or after confirming an edit.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Controls
Imports Lanlerix.Common
Imports KadryApplication.Controls

Partial Public Class frmPlaceUmowyZlecenia
    Inherits BaseFormSplit

    ''' <summary>
    ''' All data reads, defaults and grid or manager setup go through this single Place instance.
    ''' </summary>
    Private PlaceLOgic As New Place
    ''' <summary>
    ''' Employee and date captured by Execute; ShowDetail and CommandClick read these stored copies
    ''' rather than the main form.
    ''' </summary>
    Private _PracID As Long
    Private _Data As Date

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only "show" and "refresh" are handled; any other procedure name does nothing.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                _Data = fMain.DateTimePicker1.Value
                _PracID = fMain.PracownicyWybor1.CurrentID
                Select Case ViewMode
                    Case enViewMode.Detail
                        Manager.ParameterCollection("@prac_id").Value = _PracID

                        Me.PodpowiedzZus(_PracID)
                        ' Defaults are proposed for a new record and come from the next free
                        ' number for this employee and year.
                        Me.dsNR.DefaultValue = PlaceLOgic.UmowyZleceniaGetNextNumber(_PracID, _Data.Year)
                        ' If the next number is 5, the default text becomes "5/" followed by the
                        ' year.
                        Me.dsNUMER.DefaultValue = Me.dsNR.DefaultValue & "/" & _Data.Year
                        FillList(PlaceLOgic.UmowyZleceniaListShort(_PracID, _Data, CurrentFiltrKey), False)
                    Case enViewMode.List
                        DsGridList.Fill(PlaceLOgic.UmowyZleceniaDataForGrid(_PracID, _Data, CurrentFiltrKey))
                End Select
                lblKryteria.Text = "Rok: " & _Data.Year & ", dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text & ""
        End Select
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        ' The yearly limit is counted from ListBox1 entries; at 12 or more, Add is cancelled
        ' before the base handler sees it.
        If KadryTyp = enKadryTyp.Micro AndAlso Command = Lanlerix.Controls.Stale.CommandType.Add AndAlso ListBox1.Items.Count >= 12 Then
            MessageMikro("W wersji mikro Kadry, Płace i ZUS mozna wystawić tylko 12 umów w roku dla każdego pracownika")
            Cancel = True
            Exit Sub
        End If
        If Command = Lanlerix.Controls.Stale.CommandType.Add Then TabControl1.SelectedIndex = 0
        ' The mode is read before the base call, so the check below sees the mode the command was
        ' issued in, not the one it leaves behind.
        Dim CU As Lanlerix.Controls.Stale.CommandMode = Manager.CurrentCommandMode
        MyBase.CommandClick(Command, OptionalParameter, Cancel)

        ' Offers a bill only after an OK that saved an edit and was not cancelled by the base
        ' handler.
        If Cancel = False And CU = Lanlerix.Controls.Stale.CommandMode.Edit And Command = Lanlerix.Controls.Stale.CommandType.Ok Then
            If MsgBox("Czy wystawić rachunek ?", MsgBoxStyle.YesNo, "Rachunki") = MsgBoxResult.Yes Then GoToRachunki()
        End If

        If Command = Lanlerix.Controls.Stale.CommandType.Add Then
            ' A new contract has no ID yet, so the bills list is refilled with 0 as the contract.
            FillList(PlaceLOgic.UmowyZleceniaRachunkiListShort(_PracID, 0, 0), Me.lstRachunki)
        End If
    End Sub
    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' Forces the parent refresh when the conclusion date or subject changed, even if the base
        ' logic decided none was needed.
        If State = False AndAlso (Me.dsDATAZawarcia.Modified Or Me.dsTEMAT.Modified) Then State = True
        MyBase.Manager_ParentRefresh(State)
    End Sub

    ''' <summary>
    ''' While editing, the third tab and the bills button are unavailable and the number-clearing
    ''' link is offered.
    ''' </summary>
    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        Me.TabPage3.Visible = Not EditMode
        Me.llNoNr.Visible = EditMode
        Me.btnRachunki.Enabled = Not EditMode
    End Sub

    ''' <summary>
    ''' A command key on the end-date field moves on to the second tab.
    ''' </summary>
    Private Sub ds1_Leave(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsDATAZakonczenia.OnProcessCmdKeyMy
        Me.TabControl1.SelectedIndex = 1
        Me.TabControl1.TabPages(1).Select()
    End Sub

    ''' <summary>
    ''' A command key on this insurance field moves on to the third tab.
    ''' </summary>
    Private Sub ds2_Leave(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsubezpspol_FP.OnProcessCmdKeyMy
        Me.TabControl1.SelectedIndex = 2
        Me.TabControl1.TabPages(2).Select()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PlaceLOgic.UmowyZleceniaFillManager(Manager)
        Manager.AddControls(Me.TabPage1, Me.TabPage2)
        PlaceLOgic.UmowyZleceniaInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Aktywne", "10", 0, True, True)

            .Commands.Add("Umowa zlecenie", "1", 0, True, True)
            .Commands.Add("o dzieło", "2", 0, True, True)
            .Commands.Add("z przeniesieniem praw autorskich", "3", 0, True, True)
            .Commands.Add("prace org. stan. osób prawnych", "4", 0, True, True)
            .Commands.Add("Kontrakt menadżerski", "5", 0, True, True)
        End With


        ' The same contract-type table feeds both the type combo and grid column 2, so both show
        ' the same labels.
        Dim Dictionary As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Dim DataTab As DataTable = Dictionary.GetDictionaryTable("umowazlecenie.typ", "string")

        dsRODZAJ.SetData(DataTab, False)
        DsGridList.Columns(2).Dictionary = DataTab

    End Sub

    Private Sub GoToRachunki()
        ' With no current contract, the bills form opens with an empty parameter instead of "0".
        Dim Umow As Long = Me.CurrentID
        If Umow = 0 Then
            fMain.ShowForm("place.umowyzleceniarachunki", "", True)
        Else
            fMain.ShowForm("place.umowyzleceniarachunki", CStr(Umow), True)
        End If
    End Sub

    Private Sub btnRachunki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRachunki.Click
        Me.GoToRachunki()
    End Sub

    Protected Overrides Sub ShowDetail(ByVal ID As Long)
        MyBase.ShowDetail(ID)
        ' Runs after the base loads the record, so the bills list matches the contract now shown.
        FillList(PlaceLOgic.UmowyZleceniaRachunkiListShort(_PracID, ID, 0), Me.lstRachunki)
    End Sub

    Private Sub PodpowiedzZus(ByVal PracID As Long)
        Dim PRAC As New Lanlerix.Kadry.Logic.Kadry.cPracownik(PracID)
        ' Each flag becomes 1 or 0, and a missing field counts as 0.
        dsUbezpSpol_EMER.DefaultValue = IIf(PRAC.Field("UbezpSpol_EMER", 0), 1, 0)
        dsUbezpSpol_RENT.DefaultValue = IIf(PRAC.Field("UbezpSpol_RENT", 0), 1, 0)
        ' Sickness insurance is proposed when either the compulsory or the voluntary flag is set
        ' on the employee.
        dsUbezpSpol_CHOR.DefaultValue = IIf(PRAC.Field("UbezpSpol_CHOR", 0) Or PRAC.Field("UbezpSpolDobr_CHOR", 0), 1, 0)
        dsUbezpSpol_WYPAD.DefaultValue = IIf(PRAC.Field("UbezpSpol_WYPAD", 0), 1, 0)
        dsubezpspol_FP.DefaultValue = IIf(PRAC.Field("UbezpSpol_FP", 0), 1, 0)
        dsubezpspol_FGSP.DefaultValue = IIf(PRAC.Field("UbezpSpol_FGSP", 0), 1, 0)

        ' Health insurance is proposed when the employee has a health-fund code, or failing that
        ' when pension insurance is proposed.
        Dim zdrow As Integer = IIf(PRAC.Field("KasaCH_KOD", "") <> "", 1, 0)
        If zdrow = 0 AndAlso CType(dsUbezpSpol_EMER.DefaultValue, Double) = 1 Then zdrow = 1
        dsUbezpSpol_ZDROW.DefaultValue = zdrow
        dsZUS.DefaultValue = IsZus()
    End Sub

    ''' <summary>
    ''' Reads DefaultValue, not Value, so the result reflects the proposed defaults, not what the
    ''' user has changed.
    ''' </summary>
    Private Function IsZus() As Boolean
        If CType(dsUbezpSpol_EMER.DefaultValue, Double) = 1 Then Return True
        If CType(dsUbezpSpol_RENT.DefaultValue, Double) = 1 Then Return True
        If CType(dsUbezpSpol_CHOR.DefaultValue, Double) = 1 Then Return True
        If CType(dsUbezpSpol_WYPAD.DefaultValue, Double) = 1 Then Return True
        If CType(dsubezpspol_FP.DefaultValue, Double) = 1 Then Return True
        If CType(dsubezpspol_FGSP.DefaultValue, Double) = 1 Then Return True
        If CType(dsUbezpSpol_ZDROW.DefaultValue, Double) = 1 Then Return True
        Return False

    End Function

    Private Sub dsZUS_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsZUS.SelectionChangeCommitted
        ' One choice in the combo switches all seven insurance flags on or off together.
        Dim zus As Integer = dsZUS.Value
        dsUbezpSpol_EMER.Value = zus
        dsUbezpSpol_RENT.Value = zus
        dsUbezpSpol_CHOR.Value = zus
        dsUbezpSpol_WYPAD.Value = zus
        dsubezpspol_FP.Value = zus
        dsubezpspol_FGSP.Value = zus
        dsUbezpSpol_ZDROW.Value = zus
    End Sub

    Private Sub llNoNr_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llNoNr.LinkClicked
        ' Clears both the numeric part and the full number text so the record is saved without a
        ' number.
        dsNR.Value = 0
        dsNUMER.Value = ""
    End Sub
End Class
