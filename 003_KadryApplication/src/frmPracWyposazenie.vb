' Shows the items linked to the record selected in fMain.PracownicyWybor1, either as a list
' (Detail mode) or in DsGridList (List mode). Both views are filtered by the XPanelFiltr key and
' the date in fMain.DateTimePicker1. Load must run first, since it sets up Manager, the grid and
' the filter commands.
Imports Lanlerix.Kadry.Logic

Public Class frmPracWyposazenie
    Inherits KadryApplication.Controls.BaseFormSplit
  
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call


    End Sub

#End Region

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail

                        ' Manager's @prac_id parameter is set to the selected ID before the list
                        ' is filled, so the two stay in step.
                        Manager.ParameterCollection("@prac_id").Value = fMain.PracownicyWybor1.CurrentID

                        Dim Kadry As New Kadry
                        ' Both modes pass the same three values: the selected ID, the filter key
                        ' ("0" or "1" from XPanelFiltr) and the picker date.
                        FillList(Kadry.WyposazeniePracListShort(fMain.PracownicyWybor1.CurrentID, CurrentFiltrKey, fMain.DateTimePicker1.Value), False)

                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        Dim Kadry As New Kadry
                        DsGridList.Fill(Kadry.WyposazeniePracDataForGrid(fMain.PracownicyWybor1.CurrentID, CurrentFiltrKey, fMain.DateTimePicker1.Value))
                End Select
                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text

        End Select

    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)

        ' --- Kod ---
        If Not State AndAlso (dsWYP_ID.Modified Or dsILOSC.Modified) Then
            State = True
        End If

        ' --- Finał ---
        MyBase.Manager_ParentRefresh(State)

    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' --- Zmienne ---
        Dim Kadry As New Kadry
        ' --- Kod ---
       
        Kadry.WyposazeniePracFillManager(Manager)
        Manager.AddControls(Me)
        Kadry.WyposazeniePracInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Przekroczona data zwrotu", "1", 0, True, True)

        End With

      
        ' .Date drops the time part, so the default value is midnight of the picked day.
        dsDatawypozyczenia.DefaultValue = fMain.DateTimePicker1.Value.Date

        ' The choices for dsWYP_ID are loaded once here, not on each "show" or "refresh".
        dsWYP_ID.SetData(Kadry.WyposazenieListShort(0), False)


    End Sub

End Class
