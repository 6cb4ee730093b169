' Deletes computed pay after a Yes/No confirmation, and each time the form closes, offers to lock
' the current pay period through PlaceLogic. The confirmation wording names a group or a single
' person depending on whether rdGrupa is checked.
Imports Lanlerix.Kadry.Logic

Partial Public Class frmPlaceObliczanie
    Inherits KadryApplication.Controls.BaseForm

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim sMsg As String

        sMsg = "Jesteś pewien że chcesz usunąć obliczone płace dla "

        If rdGrupa.Checked Then
            sMsg = sMsg & "wybranej grupy pracowników"
        Else
            sMsg = sMsg & "wybranej osoby"
        End If

        ' DefaultButton2 makes No the default answer, so pressing Enter cancels instead of
        ' deleting; only an explicit Yes reaches UsunPlace.
        If MsgBox(sMsg, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Uwaga") = MsgBoxResult.Yes Then
            UsunPlace()
        End If
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        ' The prompt runs whenever the form closes, whatever the result of the preceding
        ' calculation.
        ZamykanieOkresuPlacowego()
    End Sub

    Private Sub ZamykanieOkresuPlacowego()
        If MsgBox("Czy zamknąć okres płacowy ?" & vbNewLine & _
                  "UWAGA! Jeśli użyjesz TAK, to okres zostanie zabezpieczony przed przypadkowym ponownym obliczeniem płac w tym okresie płacowym. Istnieje możliwość późniejszego otwarcia okresu. W tym celu w Menu: Płace/Definiowanie/Okresy rozliczeniowe i w polu ‘Zamknięty’ wybierz NIE", MsgBoxStyle.YesNo, "Okres płacowy") = MsgBoxResult.Yes Then
            ' Only a Yes locks the period, and the period locked is the one fMain currently holds.
            PlaceLogic.OkresPlacowyZamknij(fMain.CurrentOkresID)
        End If
    End Sub

    Private Structure structSkladnik
        Public ID As Long
        Public Nazwa As String
        Public Wartosc As Decimal
        Public WartoscNieZmniejszona As Decimal
        Public Poziom As Integer
    End Structure

End Class
