' Shows rows for the employee chosen in the main form, narrowed by a filter key and the main
' form's date, either as a detail list or as a grid depending on ViewMode. Load binds Manager to
' this form's controls and sets up the grid and filter commands. Execute with "show" or "refresh"
' reloads the dsSZKOLENIE_ID choices and then the current view. Leaving dsdatawykonania recomputes
' dsdatawaznosci from the chosen item and that date.
Imports Lanlerix.Controls

Public Class frmPracSzkolenia
    Inherits Controls.BaseFormSplit

    Private KadryLogic As New Lanlerix.Kadry.Logic.Kadry

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                ' Clearing first stops repeated refreshes from stacking duplicate items.
                dsSZKOLENIE_ID.Items.Clear()
                dsSZKOLENIE_ID.SetData(KadryLogic.SzkoleniaList(), False)
                Select Case ViewMode
                    Case enViewMode.Detail
                        ' Keeps Manager's @PRAC_ID parameter in step with the employee whose rows
                        ' are listed.
                        Manager.ParameterCollection("@PRAC_ID").Value = fMain.PracownicyWybor1.CurrentID
                        Me.FillList(KadryLogic.SzkoleniaPracListShort(fMain.PracownicyWybor1.CurrentID, CInt(CurrentFiltrKey), fMain.DateTimePicker1.Value), False)
                    Case enViewMode.List
                        DsGridList.Fill(KadryLogic.SzkoleniaPracDataForGrid(fMain.PracownicyWybor1.CurrentID, CInt(CurrentFiltrKey), fMain.DateTimePicker1.Value))
                End Select
                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' A pending change in dsSZKOLENIE_ID forces State to True before the base handler sees it,
        ' and a True passed in is never reset.
        If State = False Then
            If dsSZKOLENIE_ID.Modified Then
                State = True
            End If
        End If
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        KadryLogic.SzkoleniaPracFillManager(Manager)
        Manager.AddControls(Me)
        KadryLogic.SzkoleniaPracInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            ' Command keys are numeric strings, and Execute reads CurrentFiltrKey through CInt.
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Aktualne", "1", 0, True, True)
            .Commands.Add("Niekatualne", "2", 0, True, True)
            .Commands.Add("Do realizacji", "3", 0, True, True)
        End With
        ' Only the date part of the main form's picker is kept, stored as a string.
        dsdatawykonania.DefaultValue = CStr(fMain.DateTimePicker1.Value.Date)
    End Sub

    Private Sub dsDataWykonania_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsdatawykonania.Leave
        dsdatawykonania.Validate()
        ' dsdatawaznosci changes only when the date validates and is non-empty and the selected ID
        ' is above zero; otherwise it keeps its old value.
        If dsdatawykonania.IsValid And CInt(dsSZKOLENIE_ID.Value) > 0 And (dsdatawykonania.Text.Length > 0) Then
            dsdatawaznosci.Value = KadryLogic.SzkolenieCalculateDataWaznosci(CLng(dsSZKOLENIE_ID.Value), CDate(dsdatawykonania.Value))
        End If
    End Sub

End Class
