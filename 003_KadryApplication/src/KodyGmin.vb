''' <summary>
''' Opens frmKodyGmin modally and returns its lblKod text when closed with OK, otherwise an empty
''' string.
''' </summary>
Public Class KodyGmin

    Public Function WybierzKod() As String
        Dim _f As New frmKodyGmin
        _f.ShowDialog()
        Dim _kod As String = ""
        If _f.DialogResult = Windows.Forms.DialogResult.OK Then
            _kod = _f.lblKod.Text
        End If
        _f.Close()
        _f.Dispose()
        Return _kod
    End Function

End Class
