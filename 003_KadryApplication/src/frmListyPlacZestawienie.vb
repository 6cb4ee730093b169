' Dialog that fills the caller's Parameters table with a payroll type, a flag and a month code,
' then hides itself so the caller can read DialogResult and the table.
Imports Lanlerix.Kadry.Logic

Public Class frmListyPlacZestawienie

    ''' <summary>
    ''' The caller must assign this before OK is clicked; Hashtable.Add throws on an existing key,
    ''' so each use needs a fresh table.
    ''' </summary>
    Public Parameters As Hashtable

    'list manager for the payroll type combo
    Private mngr As Lanlerix.Controls.Managers.ExtendedList

    Private Sub frmSkierowanieNaBadania_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mngr = New Lanlerix.Controls.Managers.ExtendedList(Me.cmbTyp)
        Dim tmp As New Place
        mngr.FillFromDT(tmp.WzoryList())
        Me.cmbOkres.SelectedIndex = 1
        Me.cmbOkresTyp.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Parameters.Add("listatypid", mngr.CurrentID)
        ' Only the first entry of cmbOkresTyp gives True.
        Parameters.Add("lista.obliczana", IIf(Me.cmbOkresTyp.SelectedIndex = 0, True, False))
        ' Month code: 0 for a year, the current month for one month, its negation for a period
        ' (month 5 gives -5).
        Select Case Me.cmbOkres.SelectedIndex
            Case 0 'rok
                Parameters.Add("lista.miesiac", 0)
            Case 1 'miesiąc
                Parameters.Add("lista.miesiac", fMain.CurrentOkres.Miesiac)
            Case 2 'okres
                Parameters.Add("lista.miesiac", -fMain.CurrentOkres.Miesiac)
        End Select
        DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub
End Class
