' Shows the examination records of the employee currently selected in fMain, in either a detail
' list or a grid. On load, KadryLogic configures the Manager and grid, and four filter commands
' are registered. Execute with "show" or "refresh" reloads the dsBADANIE_ID choices and fills the
' active view using fMain's employee, the current filter key and fMain's date. Leaving
' dsDataWykonania recalculates dsDataWaznosci.
Imports Lanlerix.Kadry.Logic
Imports System.Windows.Forms
Imports Lanlerix.Kadry

Public Class frmPracBadania

    Dim KadryLogic As New Logic.Kadry

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                ' Cleared first so each show or refresh reloads BadaniaList into an empty choice
                ' list.
                dsBADANIE_ID.Items.Clear()
                dsBADANIE_ID.SetData(KadryLogic.BadaniaList, False)
                Select Case Me.ViewMode
                    Case enViewMode.Detail
                        ' Keeps @PRAC_ID on the same employee whose rows are listed.
                        Me.Manager.ParameterCollection("@PRAC_ID").Value = fMain.PracownicyWybor1.CurrentID
                        Me.FillList(KadryLogic.PracBadaniaListShort(fMain.PracownicyWybor1.CurrentID, CType(Me.CurrentFiltrKey, Integer), fMain.DateTimePicker1.Value), False)

                    Case enViewMode.List
                        Me.DsGridList.Fill(KadryLogic.PracBadaniaDataForGrid(fMain.PracownicyWybor1.CurrentID, CType(Me.CurrentFiltrKey, Integer), fMain.DateTimePicker1.Value))
                End Select
                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        If Not State Then
            ' An incoming True is never reset; otherwise a modified dsBADANIE_ID counts as a
            ' change before the base handler runs.
            If dsBADANIE_ID.Modified Then State = True
        End If
        MyBase.Manager_ParentRefresh(State)
    End Sub
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        KadryLogic.PracBadaniaFillManager(Manager)
        Manager.AddControls(Me)
        KadryLogic.PracBadaniaInitGrid(DsGridList)
        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            ' Command keys must stay numeric text, since Execute converts CurrentFiltrKey with
            ' CType to Integer.
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Aktualne", "1", 0, True, True)
            .Commands.Add("Niekatualne", "2", 0, True, True)
            .Commands.Add("Do realizacji", "3", 0, True, True)
        End With
        ' Taken once at load, so later changes to fMain's picker do not update this default.
        dsDataWykonania.DefaultValue = fMain.DateTimePicker1.Value.Date
    End Sub
    Private Sub dsDataWykonania_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsDataWykonania.Leave
        dsDataWykonania.Validate()
        ' Calculated only for a valid, non-empty date and a dsBADANIE_ID above 0.
        If dsDataWykonania.IsValid And dsDataWykonania.Text.Length > 0 And CInt(dsBADANIE_ID.Value) > 0 Then
            dsDataWaznosci.Value = KadryLogic.BadanieCalculateDataWaznosci(CLng(dsBADANIE_ID.Value), CDate(dsDataWykonania.Value))
        End If
    End Sub
End Class
