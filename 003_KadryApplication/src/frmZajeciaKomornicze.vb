' Shows records tied to the employee selected in fMain.PracownicyWybor1, refilling them whenever
' "show" or "refresh" is executed. Each refresh reloads the dsKomornik_ID choices, then fills
' either the detail list or the grid depending on ViewMode. Both fills are filtered by the
' employee ID and the integer form of CurrentFiltrKey. Load sets up Manager and the grid.
Imports System.Data.SqlClient
Imports Lanlerix.Kadry
Public Class frmZajeciaKomornicze

    Dim KadryLogic As New Lanlerix.Kadry.Logic.Kadry
    Dim CalritixLogic As New Lanlerix.Kadry.Logic.CalritixCommon

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                dsKomornik_ID.Items.Clear()
                dsKomornik_ID.SetData(CalritixLogic.KomornicyList, False)
                Select Case Me.ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        ' The parameter gets the same ID used in the fill below, so Manager stays
                        ' in step with the employee being listed.
                        Manager.ParameterCollection("@PRAC_ID").Value = fMain.PracownicyWybor1.CurrentID
                        Me.FillList(KadryLogic.ZajeciaKomorniczeListShort(fMain.PracownicyWybor1.CurrentID, CInt(Me.CurrentFiltrKey)), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        DsGridList.Fill(KadryLogic.ZajeciaKomorniczeDataForGrid(fMain.PracownicyWybor1.CurrentID, CInt(Me.CurrentFiltrKey)))
                End Select
                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' An edit in dsKomornik_ID forces State to True; a True State passed in is never reset to
        ' False.
        If State = False AndAlso dsKomornik_ID.Modified Then
            State = True
        End If
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        KadryLogic.ZajeciaKomorniczeFillManager(Manager)
        Manager.AddControls(Me)
        KadryLogic.ZajeciaKomorniczeInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)

        End With

    End Sub
End Class
