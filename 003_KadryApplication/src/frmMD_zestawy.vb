''' <summary>
''' Shows the dictionary of document sets on a split form, as a short list in detail mode or as a
''' grid in list mode. On load, the Kadry logic object sets up the manager and grid, and the filter
''' panel is hidden even though it gets one "Wszystkie" command. Execute reloads the data for "show"
''' and "refresh" using the current filter key. Manager_ParentRefresh reports pending edits in
''' dsname to the base form.
''' </summary>
Public Class frmMD_zestawy
    Inherits KadryApplication.Controls.BaseFormSplit

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case Me.ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        Dim KL As New Lanlerix.Kadry.Logic.Kadry
                        ' The short list is filtered by the current filter key converted to an
                        ' integer.
                        FillList(KL.MD_zestawyListShort(CInt(Me.CurrentFiltrKey)), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        Dim KL As New Lanlerix.Kadry.Logic.Kadry
                        DsGridList.Fill(KL.MD_zestawyDataForGrid(CInt(Me.CurrentFiltrKey)))
                End Select
                lblKryteria.Text = "Zestawy dokumentów - słownik"
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' This can only raise State, never clear it, so a true from the caller survives.
        If Not State AndAlso dsname.Modified Then State = True
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        XPanelFiltr.Visible = False
        Dim KL As New Lanlerix.Kadry.Logic.Kadry
        KL.MD_zestawyFillManager(Manager)
        Manager.AddControls(Me)
        KL.MD_zestawyInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
        End With
    End Sub
End Class
