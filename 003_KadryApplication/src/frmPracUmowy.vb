Imports Lanlerix.Controls
Imports KadryApplication.Controls

''' <summary>
''' Employment contracts (umowy o pracę) of the selected employee: the contract terms and, on the
''' last tab, its termination. Annexes, notices and the terminations list hang off these rows.
''' </summary>
Public Class frmPracUmowy
    Inherits KadryApplication.Controls.BaseFormSplit

    Private KadryLogic As New Lanlerix.Kadry.Logic.Kadry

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
    End Sub

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                _PracID = fMain.PracownicyWybor1.CurrentID
                KopiaDanychFill()

                Select Case ViewMode
                    Case enViewMode.Detail
                        Manager.ParameterCollection("@prac_id").Value = _PracID
                        Manager.ParameterCollection("@kopia_firma").Value = _Firma
                        Manager.ParameterCollection("@kopia_firmaadres").Value = _FirmaAdres
                        Manager.ParameterCollection("@kopia_pracownik").Value = _Pracownik
                        Manager.ParameterCollection("@kopia_pracownikadres").Value = _PracownikAdres
                        ' The newest contract is the last one of the list.
                        FillList(KadryLogic.UmowyListShort(_PracID, CInt(CurrentFiltrKey)), True)
                    Case enViewMode.List
                        DsGridList.Fill(KadryLogic.UmowyDataForGrid(_PracID, CInt(CurrentFiltrKey)))
                End Select

                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
        End Select
    End Sub

    ''' <summary>
    ''' The contract keeps a copy of the employer's and the employee's names and addresses as they
    ''' were when it was signed.
    ''' </summary>
    Private Sub KopiaDanychFill()
        Dim Firma As New Lanlerix.Kadry.Logic.Firma(False)
        Dim Pracownik As New Lanlerix.Kadry.Logic.Kadry.cPracownik(_PracID)
        _Firma = Firma.Nazwa
        _FirmaAdres = Firma.Adres
        _Pracownik = Pracownik.Name
        _PracownikAdres = Pracownik.Adres
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' A changed date or termination flag changes the text of the list item.
        If State = False AndAlso (dsDATAUMOWY.Modified Or dsrozwiazana.Modified) Then State = True
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        If Command = Lanlerix.Controls.Stale.CommandType.Add Then
            TabControl1.SelectedIndex = 0
            dsDATAUMOWY.DefaultValue = fMain.DateTimePicker1.Value.ToShortDateString
            dsrozwiazana.DefaultValue = 0
        End If

        ' The term starts with the first day of work unless given otherwise.
        If Command = Lanlerix.Controls.Stale.CommandType.OK AndAlso Manager.EditMode AndAlso dsOKRES_OD.Text.Trim = "" Then
            dsOKRES_OD.Value = dsDATAZATRUDnienia.Value
        End If

        MyBase.CommandClick(Command, OptionalParameter, Cancel)
    End Sub

    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        MyBase.ChangeEditMode(EditMode)
        OkresyEnable()
    End Sub

    ''' <summary>
    ''' Kind 1 of the "umowyrodzaj" dictionary is the indefinite contract, which has no end date.
    ''' </summary>
    Private Sub OkresyEnable()
        dsOKRES_DO.Enabled = (Val(dsOKRES_PRACY_typ.Value) <> 1)
    End Sub

    Private Sub dsOKRES_PRACY_typ_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsOKRES_PRACY_typ.SelectionChangeCommitted
        OkresyEnable()
        If Val(dsOKRES_PRACY_typ.Value) = 1 Then dsOKRES_DO.Value = ""
    End Sub

    Private Sub ds1_Leave(ByVal sender As System.Object, ByVal keyData As System.Windows.Forms.Keys) Handles dswymiaretatu.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 1
        TabControl1.TabPages(1).Select()
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        KadryLogic.UmowyFillManager(Manager)
        Manager.AddControls(TabPage1, TabPage2, TabPage3)
        KadryLogic.UmowyInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Nie rozwiązane", "1", 0, True, True)
            .Commands.Add("Rozwiązane", "2", 0, True, True)
        End With

        Dim _dictionary As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        dsOKRES_PRACY_typ.SetData(_dictionary.GetDictionaryTable("umowyrodzaj", "string"), False)
        dsrozw_typ.SetData(_dictionary.GetDictionaryTable("wypowiedzeniarodzaj", "string"), False)

        Dim Firma As New Lanlerix.Kadry.Logic.Firma(False)
        dsmiejscepracy.SetData(Firma.AdresyDzialalnosciNames, False)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        Try
            TabControl1.Width = Panel1.Width - 2 * TabControl1.Left
            TabControl1.Height = Panel1.Height - 2 * TabControl1.Top
        Catch
        End Try
    End Sub
End Class
