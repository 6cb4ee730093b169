''' <summary>
''' Sets a new password for the login in txtUser (filled in by the caller, who has already
''' checked the old password or is the administrator). The new password is typed twice.
''' </summary>
Public Class frmChangePswd

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtPswd.Text <> txtPswd2.Text Then
            MsgBox("Hasła nie są zgodne", MsgBoxStyle.Exclamation, "Ochrona")
            txtPswd2.Text = ""
            txtPswd2.Focus()
            Exit Sub
        End If
        Dim sec As New Security
        sec.ChangePswd(txtUser.Text, txtPswd.Text)
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub btnAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnuluj.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

End Class
