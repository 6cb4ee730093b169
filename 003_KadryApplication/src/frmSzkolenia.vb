' A split form that loads Szkolenia records for the current filter key and the year of the main
' form's date picker. On load, the Kadry logic object sets up Manager and the grid columns. It
' also adds three view filters and fills the dsProwadzacy autocomplete list. Execute reloads data
' on "show" or "refresh", into the short list or the grid depending on ViewMode.
Imports Lanlerix, Lanlerix.Kadry.Logic

Public Class frmSzkolenia
    Inherits KadryApplication.Controls.BaseFormSplit


    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Dim obj As Lanlerix.Kadry.Logic.Kadry
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        obj = New Lanlerix.Kadry.Logic.Kadry
                        ' Only the picker's year is passed, so any date within one year yields the
                        ' same data.
                        FillList(obj.SzkoleniaListShort(CurrentFiltrKey, fMain.DateTimePicker1.Value.Year), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        obj = New Lanlerix.Kadry.Logic.Kadry
                        ' List mode uses a separate grid-specific query instead of the short list.
                        DsGridList.Fill(obj.SzkoleniaDataForGrid(CurrentFiltrKey, fMain.DateTimePicker1.Value.Year))
                End Select
                lblKryteria.Text = "Szkolenia"
        End Select

    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' State can only be raised here, never cleared; an unmodified dsNazwa leaves the caller's
        ' value as it was.
        If Not State AndAlso dsNazwa.Modified Then State = True
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lk As New Lanlerix.Kadry.Logic.Kadry
        ' The logic object fills Manager before the form's own controls are added to it.
        lk.SzkoleniaFillManager(Manager)
        Manager.AddControls(Me)
        lk.SzkoleniaInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: " & "Wszystkie"
            ' Filter keys are the strings "0" to "2"; the caption starts on "Wszystkie".
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Bezterminowe", "1", 0, True, True)
            .Commands.Add("Okresowe", "2", 0, True, True)
        End With

        With dsProwadzacy
            .AutoComplete = True
            .AutoCompleteItems = lk.SzkoleniaProwadzacy()
        End With
    End Sub

End Class
