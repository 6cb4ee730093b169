''' <summary>
''' Opens the definition editor dialog modally, with the given text and level and the caret at the
''' end of the text, and returns the edited text on OK or an empty string otherwise.
''' </summary>
Public Class cSKladnikDefinicja
    Public Function GetDefinition(ByVal Definicja As String, ByVal PoziomSkladnika As Integer) As String
        ' *** Pobranie definicji ***
        Dim fDlg As New frmSkladnikDefinicja
        fDlg.SkladnikPoziom = PoziomSkladnika
        fDlg.txtDefinicja.Text = Definicja
        fDlg.txtDefinicja.SelectionStart = fDlg.txtDefinicja.Text.Length
        fDlg.ShowDialog()

        If fDlg.DialogResult = Windows.Forms.DialogResult.OK Then
            Return fDlg.txtDefinicja.Text
        Else
            Return ""
        End If

    End Function
End Class
