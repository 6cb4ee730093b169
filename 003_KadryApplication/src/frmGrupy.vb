Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Controls
Imports KadryApplication.Controls

Public Class frmGrupy
    Inherits KadryApplication.Controls.BaseFormSplit
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case ViewMode
                    Case enViewMode.Detail
                        ' tryb szczegolowy (Detail)
                        Dim kadr As New Kadry
                        ' CurrentFiltrKey must convert to an integer; the only filter registered
                        ' at load has key "0".
                        FillList(kadr.GrupyPracListShort(CInt(CurrentFiltrKey)), False)
                    Case enViewMode.List
                        Dim kadr As New Kadry
                        DsGridList.Fill(kadr.GrupyPracDataForGrid(CInt(CurrentFiltrKey)))
                End Select
                lblKryteria.Text = "Grupy pracowników"
        End Select

    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' An edited name forces State to True, so the base refresh treats the record as changed
        ' even if the caller reported none.
        If ((State = False) AndAlso (dsname.Modified)) Then State = True
        MyBase.Manager_ParentRefresh(State)
        ' Runs on every refresh, whatever State is, so the employee picker always sees the current
        ' groups.
        fMain.PracownicyWybor1.Execute("refresh.group")
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        If (Command = Lanlerix.Controls.Stale.CommandType.Delete) Then
            Dim kadr As New Kadry
            ' A group with employees blocks deletion: Cancel is set and the base handler is
            ' skipped.
            If Not kadr.IsGrupaPusta(CurrentID) Then
                MsgBox("Nie można usunąć działu w którym są pracownicy", MsgBoxStyle.Exclamation)
                Cancel = True
                Exit Sub
            End If
        End If
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        XPanelFiltr.Visible = False
        ' Inicjalizacja kontrolki
        Dim kadr As New Kadry
        kadr.GrupyPracFillManager(Manager)
        Manager.AddControls(Me)

        kadr.GrupyPracInitGrid(DsGridList)
        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
        End With
    End Sub
End Class
