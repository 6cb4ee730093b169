' Dialog that gathers list options into the caller's Parameters hashtable. Load fills the type
' combo with templates whose id is at least 1000 and selects the first entry of each other combo.
' OK adds the choices and hides with an OK result. Cancel hides without adding anything.
Imports Lanlerix.Controls.Managers

Public Class frmKartyWynDEF

    Public Parameters As Hashtable

    Private mngr As ExtendedList

    Private Sub frmSkierowanieNaBadania_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mngr = New ExtendedList(cmbTyp)
        Dim pl As New Lanlerix.Kadry.Logic.Place
        Dim dt As DataTable = pl.WzoryList
        ' Walks backwards so that RemoveAt never shifts a row that is still to be checked.
        For i As Integer = dt.Rows.Count - 1 To 0 Step -1
            If dt.Rows(i)("id") < 1000 Then
                dt.Rows.RemoveAt(i)
            End If
        Next
        mngr.FillFromDT(dt)
        cmbOkres.SelectedIndex = 0
        cmbOkresTyp.SelectedIndex = 0
        dsTypDanych.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Parameters must already be assigned and free of these keys, because Hashtable.Add throws
        ' on a duplicate key.
        Parameters.Add("listatypid", mngr.CurrentID)
        Parameters.Add("lista.obliczana", IIf(cmbOkresTyp.SelectedIndex = 0, True, False))
        ' Month choices map to 0, the current month, or its negation, so a current month of 3
        ' gives 0, 3 or -3.
        Select Case cmbOkres.SelectedIndex
            Case 0
                Parameters.Add("lista.miesiac", 0)
            Case 1
                Parameters.Add("lista.miesiac", fMain.CurrentOkres.Miesiac)
            Case 2
                Parameters.Add("lista.miesiac", -fMain.CurrentOkres.Miesiac)
        End Select
        Parameters.Add("lista.typdanych", dsTypDanych.SelectedIndex)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Hides rather than closes, so the caller can still read DialogResult and Parameters.
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub
End Class
