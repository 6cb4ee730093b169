' Lists entries for the employee currently selected in fMain.PracownicyWybor1 in lstUmowy and
' shows the records tied to the chosen entry, either as detail bound through Manager or as rows in
' DsGridList. Load connects Manager to the three tab pages and the grid and reads company and
' employee names and addresses. Each "show" or "refresh" call re-reads the employee, refills
' lstUmowy and pushes the four @kopia_ values into Manager. CriterionRefresh keeps selection
' events from loading data while the list is being rebuilt. After an Add is confirmed with
' dsrodzajpracy or dswymiaretatu filled in, KadryLogic updates the employee and the history form
' is opened to receive a new period.
Imports KadryApplication.Controls
Imports Lanlerix.Controls
Imports Lanlerix.Kadry.Logic
Public Class frmPracUmowyWypowiedzenia

    Public Sub New()
        MyBase.New()

        'Este llamada es exigida por el Diseñador de Windows Forms.
        InitializeComponent()

        'Agregar cualquier otro código de inicialización después de llamar a InitializeComponent()
        Panel1.Height = 400
    End Sub

    ''' <summary>
    ''' One shared logic instance, used by the list fill, ShowForCriterion, CommandClick and
    ''' cmdUmowaShow.
    ''' </summary>
    Private KadryLogic As New Kadry
    ''' <summary>
    ''' False only inside CriterionListFill, so SelectedIndexChanged events raised while lstUmowy is
    ''' refilled do not call ShowForCriterion on a partly built list.
    ''' </summary>
    Private CriterionRefresh As Boolean = True
    Private _PracID As Long
    Private _Firma As String
    Private _FirmaAdres As String
    Private _Pracownik As String
    Private _PracownikAdres As String


    ''' <summary>
    ''' Only "show" and "refresh" are handled and other names do nothing. The employee is read again
    ''' each time because the selection in fMain can change after Load, while _Firma and _FirmaAdres
    ''' still come from Load.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                _PracID = fMain.PracownicyWybor1.CurrentID
                Dim Pracownik As New Kadry.cPracownik(_PracID)
                _Pracownik = Pracownik.Name
                _PracownikAdres = Pracownik.Adres
                CriterionListFill()
                Manager.ParameterCollection("@kopia_firma").Value = _Firma
                Manager.ParameterCollection("@kopia_firmaadres").Value = _FirmaAdres
                Manager.ParameterCollection("@kopia_pracownik").Value = _Pracownik
                Manager.ParameterCollection("@kopia_pracownikadres").Value = _PracownikAdres
                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text

                ' An empty list shows nothing. With no selection the last entry is picked, for
                ' example index 2 of 3, and the resulting SelectedIndexChanged loads the data
                ' because the flag is True again. An existing selection is reloaded directly.
                If lstUmowy.Items.Count > 0 Then
                    If lstUmowy.SelectedIndex = -1 Then
                        lstUmowy.SelectedIndex = lstUmowy.Items.Count - 1
                    Else
                        If CriterionRefresh Then ShowForCriterion()
                    End If
                End If

        End Select
    End Sub


    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' Only ever raises State to True, when dsDATAUMOWY reports a change, so the base refresh
        ' logic treats pending edits as needing attention.
        If State = False AndAlso dsDATAUMOWY.Modified = True Then State = True
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        ' A Show command always switches to the first tab, and it is cancelled before the base
        ' runs when lstUmowy has no entries.
        If Command = Lanlerix.Controls.Stale.CommandType.Show Then
            TabControl1.SelectedIndex = 0
        End If

        If Command = Lanlerix.Controls.Stale.CommandType.Show And lstUmowy.Items.Count = 0 Then
            MsgBox("Brak umowy której miałby dotyczyć ten dokument", MsgBoxStyle.Information, "Brak umowy")
            Cancel = True
            Exit Sub
        End If


        ' The mode is captured before the base call because the follow-up below must know whether
        ' this OK completed an Add, and the base call runs before that check.
        Dim PrevCMode As Lanlerix.Controls.Stale.CommandMode = Me.Manager.CurrentCommandMode


        MyBase.CommandClick(Command, OptionalParameter, Cancel)

        'Zmiana stanowiska, zmiana wymiaru etatu
        If Cancel = False AndAlso Command = Lanlerix.Controls.Stale.CommandType.OK AndAlso PrevCMode = Lanlerix.Controls.Stale.CommandMode.Add AndAlso _
        (dsrodzajpracy.Text <> "" Or dswymiaretatu.Text <> "") Then
            Dim Text As String = "Zmodyfikowano wymiar etatu lub stanowisko." & vbCrLf & _
                            "Program dokona modyfikacji danych pracownika" & vbCrLf & _
                            "oraz podpowie wpis do historii zatrudnienia." & vbCrLf
            MsgBox(Text, MsgBoxStyle.Information, "Historia zatrudnienia")
            Dim Rodzaj As String = CType(dsrodzajpracy.Value, String)
            Dim WymiarEtatu As String = CType(dswymiaretatu.Value, String)
            KadryLogic.PracownikStazStanowiskoChange(_PracID, Rodzaj, WymiarEtatu)

            ' ShowForm has to make the history form current before the cast on fMain.CurrentForm.
            ' UmowaID is still taken from this form's selected entry.
            fMain.ShowForm("pracownicy.historiazatrudnienia", "", False)
            Dim UmowaID As Long = CType(lstUmowy.SelectedItem, BaseFormSplit.Item).ID
            CType(fMain.CurrentForm, frmPracHistoriaZatrudnienia).OkresZatrudnieniawFirmieAdd(UmowaID, WymiarEtatu, Rodzaj, CDate(dsDATAZATRUDnienia.Value))
        End If

    End Sub

    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        ' XPanelFiltr stays disabled in every mode, and cmdUmowaShow is visible only while
        ' editing.
        MyBase.ChangeEditMode(EditMode)
        XPanelFiltr.Enabled = False
        cmdUmowaShow.Visible = EditMode
    End Sub

    Private Sub CriterionListFill()

        CriterionRefresh = False
        ListBox1.Items.Clear()
        FillList(KadryLogic.UmowyListShort(_PracID, 0), lstUmowy)
        CriterionRefresh = True
    End Sub

    Private Sub lstUmowy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUmowy.SelectedIndexChanged
        If CriterionRefresh Then ShowForCriterion()
    End Sub

    Private Sub ShowForCriterion()
        ' Needs a selected entry in lstUmowy. Detail view sets @prac_id and @umowa_id and fills
        ' from the short list, List view fills the grid, and any other view mode loads nothing.
        Dim UmowaID As Long = CType(lstUmowy.SelectedItem, BaseFormSplit.Item).ID

        Select Case ViewMode
            Case enViewMode.Detail
                Manager.ParameterCollection("@prac_id").Value = fMain.PracownicyWybor1.CurrentID
                Manager.ParameterCollection("@umowa_id").Value = UmowaID
                FillList(KadryLogic.UmowyWypowiedzeniaListShort(fMain.PracownicyWybor1.CurrentID, UmowaID), False)
            Case enViewMode.List
                DsGridList.Fill(KadryLogic.UmowyWypowiedzeniaDataForGrid(fMain.PracownicyWybor1.CurrentID, UmowaID))
        End Select
    End Sub

    ''' <summary>
    ''' Raised by OnProcessCmdKeyMy on dswymiaretatu and moves the focus to the second tab page.
    ''' </summary>
    Private Sub ds1_Leave(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dswymiaretatu.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 1
        TabControl1.TabPages(1).Select()
    End Sub

    ''' <summary>
    ''' The same idea for dsgodzindododatku, moving to the third tab page.
    ''' </summary>
    Private Sub ds2_Leave(ByVal sender As Object, ByVal keyData As System.Windows.Forms.Keys) Handles dsgodzindododatku.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 2
        TabControl1.TabPages(2).Select()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Company data is read only here and reused by every later Execute, while employee data is
        ' refreshed there.
        _PracID = fMain.PracownicyWybor1.CurrentID

        Dim Kadry As New Kadry
        Kadry.UmowyWypowiedzeniaFillManager(Manager)
        Manager.AddControls(TabPage1, TabPage2, TabPage3)
        Kadry.UmowyWypowiedzeniaInitGrid(DsGridList)
        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Enabled = False
        End With

        Dim Firma As New Lanlerix.Kadry.Logic.Firma(False)
        _Firma = Firma.Nazwa
        _FirmaAdres = Firma.Adres

        Dim Pracownik As New Kadry.cPracownik(fMain.PracownicyWybor1.CurrentID)
        _Pracownik = Pracownik.Name
        _PracownikAdres = Pracownik.Adres

        ' Offers the company's location names as the choices for dsmiejscepracy.
        dsmiejscepracy.SetData(Firma.AdresyDzialalnosciNames, False)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        Try
            TabControl1.SuspendLayout()
            ' Keeps equal margins inside Panel1. For example, a width of 600 with Left 8 gives 600
            ' - 16 = 584.
            TabControl1.Width = Panel1.Width - (2 * TabControl1.Left)
            TabControl1.Height = Panel1.Height - (2 * TabControl1.Top)
            TabControl1.ResumeLayout()

            ' Places lstUmowy 8 pixels right of ListBox1 and aligns Label1 with it.
            lstUmowy.Left = ListBox1.Left + ListBox1.Width + 8
            Label1.Left = lstUmowy.Left

        Catch

        End Try
    End Sub

    Private Sub cmdUmowaShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUmowaShow.Click
        MsgBox("Tekst umowy zostanie wprowadzony do odpowiednich pól." & vbCrLf & _
               "Pamiętaj aby usunąć warunki które nie ulegną zmianie", MsgBoxStyle.Information, "Umowa")
        Dim UmowaID As Long = CType(lstUmowy.SelectedItem, BaseFormSplit.Item).ID

        ' Copies each field of the UmowaIncrementalVersion result for the selected entry into the
        ' edit controls, overwriting whatever they held.
        Dim ret As Kadry.structUmowaoPrace
        ret = KadryLogic.UmowaIncrementalVersion(UmowaID)
        dsgodzindododatku.Value = ret.GodzinDodatku
        dsinnewarunki.Value = ret.InneWarunki
        dsmiejscepracy.Value = ret.MiejscePracy
        dsrodzajpracy.Value = ret.RodzajPracy
        dswymiaretatu.Value = ret.WymiarEtatu
        dsWynagrodzenie.Value = ret.Wynagrodzenie
    End Sub

End Class
