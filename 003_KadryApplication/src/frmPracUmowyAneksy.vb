' Edits annexes to an employee's employment contracts, with the employee taken from the main
' form's employee selector. frm_Load sets up the record manager, the grid and the employer data.
' Execute with "show" or "refresh" then reloads the employee, fills the contract list and selects
' a contract. That selection drives ShowForCriterion, which loads the contract's annexes into the
' detail list or the grid, while the CriterionRefresh flag blocks this reload during a refill of
' the contract list. Saving an edit that enters a job type or working time also updates the
' employee and opens the employment history form to add a matching period.
Option Strict On
Option Explicit On

Imports Lanlerix.Extensions

Public Class frmPracUmowyAneksy
    Inherits KadryApplication.Controls.BaseFormSplit

    Private KadryLogic As New Lanlerix.Kadry.Logic.Kadry
    ''' <summary>
    ''' While False, selection changes in lstUmowy don't reload annexes; CriterionListFill lowers it
    ''' only for the duration of the refill.
    ''' </summary>
    Private CriterionRefresh As Boolean = True

    Private _PracID As Long
    Private _Firma As String
    Private _FirmaAdres As String
    Private _Pracownik As String
    Private _PracownikAdres As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Panel1.Height = 400
        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                _PracID = fMain.PracownicyWybor1.CurrentID
                Dim Pracownik As New Lanlerix.Kadry.Logic.Kadry.cPracownik(_PracID)
                _Pracownik = Pracownik.Name
                _PracownikAdres = Pracownik.Adres
                CriterionListFill()

                ' The employer fields are read in frm_Load, so the form must be
                ' loaded before "show" or "refresh". The employee fields are read above.
                Manager.ParameterCollection("@kopia_firma").Value = _Firma
                Manager.ParameterCollection("@kopia_firmaadres").Value = _FirmaAdres
                Manager.ParameterCollection("@kopia_pracownik").Value = _Pracownik
                Manager.ParameterCollection("@kopia_pracownikadres").Value = _PracownikAdres

                lblKryteria.Text = "Dla: " + fMain.PracownicyWybor1.cmbPracownicy.Text
                ' With no contracts nothing is loaded. When nothing is selected, choosing the last
                ' item (index 2 of three contracts) raises SelectedIndexChanged, which loads
                ' annexes because CriterionRefresh is True again. Otherwise the selection stays
                ' and the reload is called directly.
                If lstUmowy.Items.Count > 0 Then
                    If lstUmowy.SelectedIndex = -1 Then
                        lstUmowy.SelectedIndex = lstUmowy.Items.Count - 1
                    ElseIf CriterionRefresh Then
                        ShowForCriterion()
                    End If
                End If
        End Select

    End Sub

    Public Overloads Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' A modified data control turns a False state into True before the base class handles it;
        ' a True state passes through unchanged.
        If State = False AndAlso dsDATAUMOWY.Modified Then State = True
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        MyBase.ChangeEditMode(EditMode)
        ' The filter panel stays disabled in both modes, and the contract-copy button is offered
        ' only while editing.
        XPanelFiltr.Enabled = False
        Me.cmdUmowaShow.Visible = EditMode
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        If Command = Lanlerix.Controls.Stale.CommandType.Add Then
            TabControl1.SelectedIndex = 0
        End If

        ' An annex needs a contract to belong to, so Add with an empty contract list is cancelled
        ' before the base class sees it.
        If (Command = Lanlerix.Controls.Stale.CommandType.Add And lstUmowy.Items.Count = 0) Then
            MsgBox("Brak umowy której miałby dotyczyć ten dokument", MsgBoxStyle.Exclamation, "Brak umowy")
            Cancel = True
        Else
            ' The mode is read before the base call so the check below sees the mode in which OK
            ' was pressed, not whatever mode the base call leaves behind.
            Dim BufferCommandMode As Lanlerix.Controls.Stale.CommandMode = Manager.CurrentCommandMode
            MyBase.CommandClick(Command, OptionalParameter, Cancel)
            If Not Cancel Then
                If Command = Lanlerix.Controls.Stale.CommandType.OK Then
                    If BufferCommandMode = Lanlerix.Controls.Stale.CommandMode.Edit Then
                        ' Only an OK that ends an edit with a job type or working time entered
                        ' updates the employee and starts a history entry.
                        If dsrodzajpracy.Text <> "" Or dswymiaretatu.Text <> "" Then

                            Dim Wiad As String = "Zmodyfikowano wymiar etatu lub stanowisko." + vbNewLine
                            Wiad += "Program dokona modyfikacji danych pracownika" + vbNewLine
                            Wiad += "oraz podpowie wpis do historii zatrudnienia." + vbNewLine
                            MsgBox(Wiad, MsgBoxStyle.Information, "Historia zatrudnienia")

                            Dim rodzajpracy, wymiaretatu As String
                            rodzajpracy = CType(dsrodzajpracy.Value, String)
                            wymiaretatu = CType(dswymiaretatu.Value, String)

                            KadryLogic.PracownikStazStanowiskoChange(_PracID, rodzajpracy, wymiaretatu)
                            fMain.ShowForm("pracownicy.historiazatrudnienia", "", False)

                            ' The contract ID comes from the current selection, and the cast of
                            ' CurrentForm relies on ShowForm having just made the history form
                            ' current.
                            Dim UmowaID As Long = CType(lstUmowy.SelectedItem, Item).ID


                            CType(fMain.CurrentForm, frmPracHistoriaZatrudnienia).OkresZatrudnieniawFirmieAdd( _
                            UmowaID, _
                        wymiaretatu, rodzajpracy, CDate(dsDATAZATRUDnienia.Value))
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub CriterionListFill()
        ' Suppresses ShowForCriterion while lstUmowy is repopulated, so the fill itself doesn't
        ' trigger annex loads.
        CriterionRefresh = False
        ListBox1.Items.Clear()
        FillList(KadryLogic.UmowyListShort(_PracID, 0), lstUmowy)
        CriterionRefresh = True
    End Sub


    Private Sub lstUmowy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUmowy.SelectedIndexChanged
        If CriterionRefresh Then ShowForCriterion()
    End Sub

    Private Sub ShowForCriterion()
        ' Needs a selected contract; the view mode decides whether the detail parameters and short
        ' annex list or the grid data are reloaded for this employee and contract.
        Dim ID As Long = CType(lstUmowy.SelectedItem, Item).ID

        Select Case ViewMode
            Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                Manager.ParameterCollection("@prac_id").Value = fMain.PracownicyWybor1.CurrentID
                Manager.ParameterCollection("@umowa_id").Value = ID
                FillList(KadryLogic.UmowyAneksyListShort(fMain.PracownicyWybor1.CurrentID, ID), False)
            Case KadryApplication.Controls.BaseFormList.enViewMode.List
                DsGridList.Fill(KadryLogic.UmowyAneksyDataForGrid(fMain.PracownicyWybor1.CurrentID, ID))
        End Select

    End Sub

    Private Sub ds1_Leave(ByVal sender As System.Object, ByVal keyData As System.Windows.Forms.Keys) Handles dswymiaretatu.OnProcessCmdKeyMy
        ' A key processed in the working time field moves the user on to the second tab page.
        TabControl1.SelectedIndex = 1
        TabControl1.TabPages(1).Select()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _PracID = fMain.PracownicyWybor1.CurrentID

        ' A local Kadry instance serves the manager and grid setup below.
        Dim KadryLogic As New Lanlerix.Kadry.Logic.Kadry

        ' The manager is configured by the logic layer, then bound to the controls on both tab
        ' pages.
        KadryLogic.UmowyAneksyFillManager(Manager)
        Manager.AddControls(TabPage1, TabPage2)
        KadryLogic.UmowyAneksyInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Enabled = False
        End With

        'Ustawienie informacji o pracodawcy i pracowniku
        Dim Firma As New Lanlerix.Kadry.Logic.Firma(False)
        Dim Pracownik As Lanlerix.Kadry.Logic.Kadry.cPracownik

        _Firma = Firma.Nazwa
        _FirmaAdres = Firma.Adres
        Pracownik = New Lanlerix.Kadry.Logic.Kadry.cPracownik(fMain.PracownicyWybor1.CurrentID)
        _Pracownik = Pracownik.Name
        _PracownikAdres = Pracownik.Adres

        ' The work place field is offered the employer's business address names.
        dsmiejscepracy.SetData(Firma.AdresyDzialalnosciNames, False)

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        Try
            TabControl1.SuspendLayout()
            ' The tab control fills Panel1 with its left and top offsets as margins on both sides,
            ' e.g. Left 4 in a 600-wide panel gives width 592.
            TabControl1.Width = Panel1.Width - 2 * TabControl1.Left
            TabControl1.Height = Panel1.Height - 2 * TabControl1.Top
            TabControl1.ResumeLayout()

            ' The contract list sits 8 pixels right of ListBox1, and its label is aligned with it.
            lstUmowy.Left = ListBox1.Left + ListBox1.Width + 8
            Label1.Left = lstUmowy.Left
        Catch

        End Try
    End Sub

    Private Sub cmdUmowaShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUmowaShow.Click
        MsgBox("Tekst umowy zostanie wprowadzony do odpowiednich pól." + vbNewLine + "Pamiętaj aby usunąć warunki które nie ulegną zmianie", MsgBoxStyle.Information, "Umowa")

        ' A contract must be selected; the edit fields are overwritten with its terms from
        ' UmowaIncrementalVersion, leaving the user to clear any terms that won't change.
        Dim UmowaID As Long = CType(lstUmowy.SelectedItem, Item).ID
        Dim UmowaStruct As Lanlerix.Kadry.Logic.Kadry.structUmowaoPrace

        UmowaStruct = KadryLogic.UmowaIncrementalVersion(UmowaID)

        Me.dsgodzindododatku.Value = UmowaStruct.GodzinDodatku
        Me.dsinnewarunki.Value = UmowaStruct.InneWarunki
        Me.dsmiejscepracy.Value = UmowaStruct.MiejscePracy
        Me.dsrodzajpracy.Value = UmowaStruct.RodzajPracy
        Me.dswymiaretatu.Value = UmowaStruct.WymiarEtatu
        Me.dsWynagrodzenie.Value = UmowaStruct.Wynagrodzenie

    End Sub
End Class
