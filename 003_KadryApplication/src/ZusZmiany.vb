''' <summary>
''' Shows the frmZusZmiany dialog modally, optionally appending one choice to its list, and returns
''' the index selected on closing.
''' </summary>
Public Class ZusZmiany

    Public Function ShowTrybZmian(Optional ByVal Parametr As String = "") As Integer

        Dim frm As New frmZusZmiany
        If Parametr <> "" Then
            frm.lstWybor.Items.Add(Parametr)
        End If
        frm.ShowDialog()
        Dim i As Integer = frm.SelectedIndex
        frm.Close()
        frm = Nothing

        Return i

    End Function

End Class
