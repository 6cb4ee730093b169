' Shows contract terminations for the employee currently selected in the main form's employee
' picker. Load wires up the manager, the grid, three filter commands keyed "0", "1" and "2", and
' dictionary lookups. Execute handles "show" and "refresh" by loading either a detail list or a
' grid, depending on ViewMode and the current filter key.
Imports KadryApplication.Controls
Imports Lanlerix.Kadry
Imports GardaLin
Imports Lanlerix
Imports Lanlerix.Controls

Public Class frmPracUmowyRozwiazania
    Inherits KadryApplication.Controls.BaseFormSplit

    Private KadryLogic As New Logic.Kadry

    Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        Panel1.Height = 350

    End Sub

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case ViewMode
                    Case enViewMode.Detail
                        ' The manager's @prac_id parameter is set to the same employee ID before
                        ' the detail list is filled.
                        Manager.ParameterCollection("@prac_id").Value = fMain.PracownicyWybor1.CurrentID
                        Me.FillList(KadryLogic.UmowyRozwiazaniaListShort(fMain.PracownicyWybor1.CurrentID, CurrentFiltrKey), True)
                    Case enViewMode.List
                        Me.DsGridList.Fill(KadryLogic.UmowyRozwiazaniaDataForGrid(fMain.PracownicyWybor1.CurrentID, CurrentFiltrKey))
                End Select

                ' The caption is updated in both view modes, whatever data was loaded.
                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' Unsaved changes in dsrozwiazana turn a False State into True before the base handler
        ' runs. A State that is already True is passed on unchanged.
        If State = False AndAlso dsrozwiazana.Modified Then
            State = True
        End If
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            ' Only Print is permitted. Every other operation returns False.
            Select Case Operation
                Case Lanlerix.Controls.Stale.Allow.Print
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim KadryLogic As New Logic.Kadry

        KadryLogic.UmowyRozwiazaniaFillManager(Me.Manager)
        With Manager
            .AddControls(Me.TabPage3)
        End With

        KadryLogic.UmowyRozwiazaniaInitGrid(DsGridList)
        With XPanelFiltr
            .CaptionText = "Widok: Wszystkie"

            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Nie rozwiązane", "1", 0, True, True)
            .Commands.Add("Rozwiązane", "2", 0, True, True)
        End With

        Dim _dictionary As New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")

        DsGridList.Columns(1).Dictionary = _dictionary.GetDictionaryTable("logiczny", "string")

        ' Sharing one table between dsrozw_typ and grid column 3 keeps both showing the same
        ' termination-type values.
        Dim InnaDefinicja As DataTable = _dictionary.GetDictionaryTable("wypowiedzeniarodzaj", "string")
        dsrozw_typ.SetData(InnaDefinicja, False)

        DsGridList.Columns(3).Dictionary = InnaDefinicja
    End Sub
    Protected Overloads Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        TabControl1.SuspendLayout()
        ' This leaves equal margins on both sides. For example, a panel width of 600 with Left at
        ' 4 gives a width of 592.
        TabControl1.Width = Panel1.Width - (2 * TabControl1.Left)
        TabControl1.Height = Panel1.Height - (2 * TabControl1.Top)
        TabControl1.ResumeLayout()
    End Sub
End Class
