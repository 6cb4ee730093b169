' Dialog for composing a text definition from component names and financial constants.
' SkladnikPoziom must be set before showing it, because the load handler filters the component
' list by it. Constants are listed for the main form's selected date. OK and Cancel only hide the
' form, so the caller can still read txtDefinicja afterwards.
Imports Lanlerix.Controls.Managers
Imports Lanlerix.Kadry.Logic
Public Class frmSkladnikDefinicja

    Private PlaceLogic As New Place
    Private _SkladnikPoziom As Integer

    Property SkladnikPoziom As Integer
        Get
            Return _SkladnikPoziom
        End Get
        Set(value As Integer)
            _SkladnikPoziom = value
            ' The label follows every assignment, e.g. 2 gives "Poniżej 2 poziomu".
            lblPoziom.Text = "Poniżej " & value & " poziomu"
        End Set
    End Property
    Private Sub frmSkladnikDefinicja_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With New ExtendedList(lstSkladniki)
            .FillFromDT(PlaceLogic.SkladnikiListSpec(SkladnikPoziom))
        End With

        With New ExtendedList(lstStale)
            .FillFromDT(PlaceLogic.StaleFinansoweListSpec(fMain.DateTimePicker1.Value.Date))
        End With

        ' Preselects the first month-back choice, so an unchanged combo appends index 0.
        cmbMiesWstecz.SelectedIndex = 0

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()

    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Inserts the item as shown; OldMies defaults to False, so no month suffix is added.
    ''' </summary>
    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick, ListBox2.DoubleClick

        Wstaw(CType(sender, ListBox).SelectedItem)

    End Sub

    Private Sub ListBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSkladniki.DoubleClick
        ' Components may carry the month-back suffix.
        Wstaw((New ExtendedList(sender)).CurrentText, True)
    End Sub

    Private Sub ListBox3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstStale.DoubleClick
        ' Constants never get the month suffix.
        Wstaw((New ExtendedList(sender)).CurrentText, False)
    End Sub

    Private Sub chkMiesWstecz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMiesWstecz.CheckedChanged

        cmbMiesWstecz.Enabled = sender.checked

    End Sub

    Private Sub Wstaw(ByVal Text As String, Optional ByVal OldMies As Boolean = False)
        ' Appends the combo index, e.g. "X" with index 3 becomes "X@3".
        If OldMies And chkMiesWstecz.Checked Then Text = Text & "@" & cmbMiesWstecz.SelectedIndex
        With txtDefinicja
            ' Replaces the current selection, or inserts at the caret when nothing is selected.
            .SelectedText = " " & Text & " "
        End With
    End Sub

End Class
