''' <summary>
''' Lists document-set entries for the employee currently picked in the main form's employee
''' selector. The shared KL logic instance supplies the manager setup, grid layout, lists and grid
''' data. Load registers nine filter commands keyed "0" to "8" and binds the "md.stan" and "md.akta"
''' dictionary tables to combos and grid columns. It also sets default dates and fills the document
''' combo. Execute reloads the list or grid for the selected employee and filter, and on "refresh"
''' only it also rebuilds the document combo. Manager_ParentRefresh marks the form changed when
''' dsdok_ID was modified.
''' </summary>
Public Class frmPracZestDok
    Inherits KadryApplication.Controls.BaseFormSplit
    Private KL As New Lanlerix.Kadry.Logic.Kadry
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case Me.ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        ' The @prac_id manager parameter is set to the same employee ID used for
                        ' the list, so both refer to one employee.
                        Manager.ParameterCollection("@prac_id").Value = modMain.fMain.PracownicyWybor1.CurrentID
                        FillList(KL.MDPracListShort(modMain.fMain.PracownicyWybor1.CurrentID, CInt(Me.CurrentFiltrKey)), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        Dim D As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
                        ' Grid column 1 shows the "md.stan" dictionary text for its values, and
                        ' this mapping is reassigned on every list-mode load.
                        Me.DsGridList.Columns(1).Dictionary = D.GetDictionaryTable("md.stan", "string")
                        DsGridList.Fill(KL.MDPracDataForGrid(modMain.fMain.PracownicyWybor1.CurrentID, CInt(Me.CurrentFiltrKey)))
                End Select
                lblKryteria.Text = "Dla: " & modMain.fMain.PracownicyWybor1.cmbPracownicy.Text
        End Select
        ' This second Select runs after the data load, so "show" leaves the document combo
        ' untouched while "refresh" rebuilds it.
        Select Case ProcedureName
            Case "refresh"
                ' Items are cleared first so the combo holds only the freshly loaded documents.
                Me.dsdok_ID.Items.Clear()
                Me.dsdok_ID.SetData(KL.MD_dokumentyListShort(0), False)
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' The same one-way rule applies as in the base pattern: a modified document combo forces
        ' State to true.
        If Not State AndAlso dsdok_ID.Modified Then State = True
        MyBase.Manager_ParentRefresh(State)
    End Sub
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        KL.MDPracFillManager(Manager)
        Manager.AddControls(Me)
        KL.MDPracInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("W aktach", "1", 0, True, True)
            .Commands.Add("U pracownika do podpisania", "2", 0, True, True)
            .Commands.Add("U pracodawcy do podpisania ", "3", 0, True, True)
            .Commands.Add("Brak", "4", 0, True, True)
            .Commands.Add("Bez wyboru części akt", "5", 0, True, True)
            .Commands.Add("Część akt A", "6", 0, True, True)
            .Commands.Add("Część akt B", "7", 0, True, True)
            .Commands.Add("Część akt C", "8", 0, True, True)
        End With
        Dim D As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
        Me.dsStan.SetData(D.GetDictionaryTable("md.stan", "string"), False)
        ' One table, D1, feeds both the akta combo and grid column 4, so both show the same text
        ' for a code.
        Dim D1 = D.GetDictionaryTable("md.akta", "string")
        Me.dsakta.SetData(D1, False)
        DsGridList.Columns(4).Dictionary = D1
        Me.dsDatawypozyczenia.DefaultValue = modMain.fMain.DateTimePicker1.Value.Date
        ' The return date defaults to the main picker's date plus twelve months, and AddMonths
        ' clamps the day, so 29 February gives 28 February of the next year.
        Me.dsDataZwrotu.DefaultValue = modMain.fMain.DateTimePicker1.Value.Date.AddMonths(12)
        Me.dsdok_ID.SetData(KL.MD_dokumentyListShort(0), False)
    End Sub
End Class
