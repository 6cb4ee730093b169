' Lists and edits work-calendar definitions, with one value per weekday held in the seven fields
' dsG1 to dsG7. On load, CzasPracy sets up Manager and the grid, and Execute later fills either
' the detail list or the grid. Adding a record resets cmbSchemat to index 0 and fills the weekday
' values from that weekly schema. The schema picker is visible only in edit mode, and its change
' handler acts only while it is visible.
Imports Lanlerix.Controls
Imports Lanlerix.Kadry.Logic

Partial Public Class frmKalDef

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Only "show" and "refresh" do any work; any other procedure name is ignored.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Dim Rok As Integer
        Select Case ProcedureName
            Case "show", "refresh"

                Rok = fMain.DateTimePicker1.Value.Year


                ' The caption shows whether the hour values use the hour format or the decimal
                ' format, following the global flag.
                Label1.Text = "Godziny robocze ( format "
                If [Global].SystemGodzinowy Then
                    Label1.Text &= "godzinowy):"
                Else
                    Label1.Text &= "dziesiętny):"
                End If

                ' Both view modes load data for the same CurrentFiltrKey, cast to Integer.
                Select Case Me.ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        Dim Czas As New CzasPracy
                        Me.FillList(Czas.KalendarzListShort(CType(Me.CurrentFiltrKey, Integer)), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        Dim Czas As New CzasPracy
                        Me.DsGridList.Fill(Czas.KalendarzDataForGrid(CType(Me.CurrentFiltrKey, Integer)))
                End Select
                Me.lblKryteria.Text = "Definicje kalendarzy"
                Me.dsNAZWA.DefaultValue = "Standard"
        End Select
    End Sub

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' State can only be raised to True here, never cleared, and is then passed on to the base
        ' class.
        If Not State Then
            If Me.dsNAZWA.Modified Then State = True
        End If
        MyBase.Manager_ParentRefresh(State)
    End Sub

    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        MyBase.ChangeEditMode(EditMode)
        ' Hiding the picker outside edit mode stops cmbSchemat_SelectedIndexChanged from
        ' overwriting stored values.
        Me.cmbSchemat.Visible = EditMode
        Me.lblSchemat.Visible = EditMode
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Add
                ' If the index is already 0, no change event fires, so the schema is applied
                ' directly as well.
                Me.cmbSchemat.SelectedIndex = 0
                PodpowiedzSchemat(0)
        End Select
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.XPanelFiltr.Visible = False
        Dim Czas As New CzasPracy
        ' Manager is configured before AddControls binds this form's controls to it.
        Czas.KalendarzFillManager(Manager)
        Manager.AddControls(Me)
        Czas.KalendarzInitGrid(DsGridList)
        With Me.XPanelFiltr
            .CaptionText = "Widok: wszystkie"
            .Commands.Add("wszystkie", "0", 0, True, True)
        End With
        ' All seven weekday fields follow the same global hour format as the caption.
        Me.dsG1.SystemGodzinowy = [Global].SystemGodzinowy
        Me.dsG2.SystemGodzinowy = [Global].SystemGodzinowy
        Me.dsG3.SystemGodzinowy = [Global].SystemGodzinowy
        Me.dsG4.SystemGodzinowy = [Global].SystemGodzinowy
        Me.dsG5.SystemGodzinowy = [Global].SystemGodzinowy
        Me.dsG6.SystemGodzinowy = [Global].SystemGodzinowy
        Me.dsG7.SystemGodzinowy = [Global].SystemGodzinowy
    End Sub

    Private Sub PodpowiedzSchemat(ByVal Schemat As Integer)
        Dim Czas As New CzasPracy
        ' Elements 0 to 6 map to dsG1 to dsG7, so an array shorter than seven throws.
        Dim dane() As Decimal = Czas.KalendarzSchematTygodnia(Schemat)
        Me.dsG1.Value = dane(0)
        Me.dsG2.Value = dane(1)
        Me.dsG3.Value = dane(2)
        Me.dsG4.Value = dane(3)
        Me.dsG5.Value = dane(4)
        Me.dsG6.Value = dane(5)
        Me.dsG7.Value = dane(6)
    End Sub

    Private Sub cmbSchemat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSchemat.SelectedIndexChanged
        If Me.cmbSchemat.Visible Then PodpowiedzSchemat(Me.cmbSchemat.SelectedIndex)
    End Sub
End Class
