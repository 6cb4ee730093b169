' Loads Banki records into either a short list or a grid, chosen by the view mode, whenever "show"
' or "refresh" runs. The filter key is passed to the CalritixCommon query. On load, the manager
' and grid are set up and one "Wszystkie" filter command is added.
Imports Lanlerix.Kadry.Logic

Public Class frmBanki
    Inherits Controls.BaseFormSplit

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        With New CalritixCommon
                            ' CInt throws if CurrentFiltrKey is not numeric.
                            FillList(.BankiListShort(CInt(CurrentFiltrKey)), False)
                        End With
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        With New CalritixCommon
                            DsGridList.Fill(.BankiDataForGrid(CInt(CurrentFiltrKey)))
                        End With
                End Select
                lblKryteria.Text = "Banki"
        End Select
    End Sub
    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        If Not State Then
            ' Reads dsNAZWA.Modified only when State is false, so a true passed in is kept.
            State = dsNAZWA.Modified
        End If
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With New CalritixCommon
            .BankiFillManager(Manager)
            Manager.AddControls(Me)
            .BankiInitGrid(DsGridList)
        End With

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            ' This is the only filter command, and its key "0" is numeric.
            .Commands.Add("Wszystkie", "0", 0, True, True)
        End With
    End Sub
End Class
