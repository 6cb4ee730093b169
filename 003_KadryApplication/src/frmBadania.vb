' Drives a split list/detail form of periodic examinations whose data come from Kadry, filtered by
' the current filter key and the year chosen on the main form. Loading binds fields through
' Manager, prepares the grid and adds filter keys "0" and "1"; show and refresh reload data
' according to the view mode.
Imports Lanlerix.Kadry.Logic

Public Class frmBadania
    Inherits KadryApplication.Controls.BaseFormSplit

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName

            Case "show", "refresh"
                Select Case Me.ViewMode

                    Case enViewMode.Detail
                        Dim Kadry As New Kadry
                        Me.FillList(Kadry.BadaniaListShort(CurrentFiltrKey, fMain.DateTimePicker1.Value.Year), False)

                    Case enViewMode.List
                        Dim Kadry As New Kadry
                        Me.DsGridList.Fill(Kadry.BadaniaDataForGrid(CurrentFiltrKey, fMain.DateTimePicker1.Value.Year))

                End Select
                ' The year from the main date picker is appended only under filter key "1"
                ' (Tegoroczne).
                Me.lblKryteria.Text = "Badania okresowe" & IIf(Me.CurrentFiltrKey = "1", " - " & fMain.DateTimePicker1.Value.Year & " r.", "")
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' Forces a parent refresh when the name or start date was edited; a State already True
        ' stays True.
        If State = False AndAlso (Me.dsNAZWA.Modified Or Me.dsDataRozpoczecia.Modified) Then
            State = True
        End If
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Kadry As New Kadry
        Kadry.BadaniaFillManager(Me.Manager)
        Me.Manager.AddControls(Me)
        Kadry.BadaniaInitGrid(DsGridList)

        'Panel filtrów
        With Me.XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Tegoroczne", "1", 0, True, True)
        End With

        ' New entries start on the main picker's date, with the time part dropped.
        dsDataRozpoczecia.DefaultValue = fMain.DateTimePicker1.Value.Date

    End Sub
End Class
