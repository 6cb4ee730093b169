' Shows equipment items for the personnel module and reloads them under one of three filter keys.
' On load, a Kadry logic object configures the Manager, its controls and the list grid, and the
' filter panel gets the keys "0", "1" and "2". Execute reloads data for CurrentFiltrKey on "show"
' or "refresh".
Imports Lanlerix.Kadry

Public Class frmWyposazenie

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Execute Method + CustomList + Manager events "
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                ' Detail mode fills the short side list; List mode fills the grid.
                Select Case ViewMode
                    Case enViewMode.Detail
                        Dim k As Logic.Kadry
                        k = New Logic.Kadry
                        FillList(k.WyposazenieListShort(CurrentFiltrKey), False)
                    Case enViewMode.List
                        Dim k As Logic.Kadry
                        k = New Logic.Kadry
                        DsGridList.Fill(k.WyposazenieDataForGrid(CurrentFiltrKey))
                End Select
                lblKryteria.Text = "Elementy wyposażenia"
        End Select

    End Sub


    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        If State = False Then
            ' Unsaved edits to the name or quantity field turn State to True before the base
            ' handler sees it.
            If dsname.Modified Or dsilosc.Modified Then State = True
        End If
        MyBase.Manager_ParentRefresh(State)
    End Sub

#End Region

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim o As Logic.Kadry
        o = New Logic.Kadry
        o.WyposazenieFillManager(Manager)
        ' Called after WyposazenieFillManager has set up the Manager, so the form's controls are
        ' added to a configured Manager.
        Manager.AddControls(Me)
        o.WyposazenieInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Bez stanów zerowych", "1", 0, True, True)
            .Commands.Add("Tylko stany zerowe", "2", 0, True, True)
        End With

    End Sub


End Class
