' Shows the document dictionary in a split list/grid form, with its data supplied by a Kadry logic
' object. On "show" or "refresh" it loads either a short list or grid data for the current filter
' key, depending on the view mode. On load the same logic object fills the Manager and sets up the
' grid, and a single filter command is registered. Manager_ParentRefresh reports the form as
' changed when dsname holds edits.
Imports Lanlerix.Controls

Public Class frmMD_dokumenty
    Inherits KadryApplication.Controls.BaseFormSplit

    ''' <summary>
    ''' "show" and "refresh" are handled alike and other procedure names do nothing; in any view
    ''' mode other than Detail or List no data is loaded, but the caption is still set.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case Me.ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        Dim Kadry As New Lanlerix.Kadry.Logic.Kadry
                        FillList(Kadry.MD_dokumentyListShort(CurrentFiltrKey), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        Dim Kadry As New Lanlerix.Kadry.Logic.Kadry
                        DsGridList.Fill(Kadry.MD_dokumentyDataForGrid(CurrentFiltrKey))
                End Select
                lblKryteria.Text = "Dokumenty - słownik"
        End Select
    End Sub

    ''' <summary>
    ''' Sprawdza stan kontrolek
    ''' </summary>
    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' State is ByRef, so a True from the caller stays True; otherwise it takes dsname.Modified
        ' before the base class sees it.
        If Not State Then State = Me.dsname.Modified
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.XPanelFiltr.Visible = False
        With New Lanlerix.Kadry.Logic.Kadry
            ' The Manager is filled before AddControls binds this form's controls to it, and the
            ' grid is initialised last.
            .MD_dokumentyFillManager(Manager)
            Manager.AddControls(Me)
            .MD_dokumentyInitGrid(DsGridList)
        End With
        ' The panel was hidden above but still gets its one command, "Wszystkie" with key "0", and
        ' a matching caption.
        With Me.XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            .Commands.Add("Wszystkie", "0", 0, True, True)
        End With
    End Sub
End Class
