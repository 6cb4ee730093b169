''' <summary>
''' Collects a month-and-year range, accepting OK only when all four fields have text.
''' </summary>
Public Class frmOkresObowiazywaniaSkladnika

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If dsMIesDO.Text = "" Or dsMiesOd.Text = "" Or dsRokDo.Text = "" Or dsRokOd.Text = "" Then
            MsgBox("Wszystkie pola muszą być wypełnione", MsgBoxStyle.Information, "Uwaga")

        Else
            Me.DialogResult = DialogResult.OK
            ' Hiding rather than closing keeps the field values readable by DataObowiazywaniaGet
            ' after ShowDialog returns.
            Me.Hide()
        End If
    End Sub

    Private Sub btnAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnuluj.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

End Class
