' A split form for Wypadki records, built the same way as the Szkolenia form. Execute reloads on
' "show" or "refresh" for the current filter key and the main date picker's year. Load registers
' fields with Manager, sets up the grid and adds two view filters.
Imports Lanlerix, Lanlerix.Kadry.Logic

Public Class frmWypadki
    Inherits KadryApplication.Controls.BaseFormSplit

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Dim obj As Lanlerix.Kadry.Logic.Kadry
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        obj = New Lanlerix.Kadry.Logic.Kadry
                        FillList(obj.WypadkiListShort(CurrentFiltrKey, fMain.DateTimePicker1.Value.Year), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        obj = New Lanlerix.Kadry.Logic.Kadry
                        ' The grid is filled from the same WypadkiListShort query as Detail mode.
                        DsGridList.Fill(obj.WypadkiListShort(CurrentFiltrKey, fMain.DateTimePicker1.Value.Year))
                End Select
                lblKryteria.Text = "Wypadki w firmie"
        End Select

    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' A modified dsDATA forces State to True; a True passed in is never reset.
        If Not State AndAlso dsDATA.Modified Then State = True
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lk As New Lanlerix.Kadry.Logic.Kadry()
        lk.WypadkiFillManager(Manager)
        Manager.AddControls(Me)
        lk.WypadkiInitGrid(DsGridList)
        With XPanelFiltr
            .CaptionText = "Widok: " & "Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            ' Only two filters exist here, with keys "0" and "1".
            .Commands.Add("Tegoroczne", "1", 0, True, True)
        End With
    End Sub

End Class
