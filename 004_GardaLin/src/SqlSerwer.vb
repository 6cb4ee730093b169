Imports Microsoft.VisualBasic
Imports System.Windows.Forms

Public Class SqlSerwer
    ''' <summary>
    ''' Blocks on the modal frmSqlServer dialog, then reads its security type, login and password
    ''' before closing it.
    ''' </summary>
    Public Function SetServer() As Boolean
        Dim fm As New frmSqlServer
        fm.ShowDialog()
        ' True only when the dialog was closed with OK.
        Dim Result As Boolean = IIf(fm.DialogResult = Windows.Forms.DialogResult.OK, True, False)
        Dim Login As String, Passwd As String
        Dim Type As Common.enZabezpieczenia
        Type = fm.Zabezpieczenia
        Login = fm.txtLogin.Text
        Passwd = fm.txtPasword.Text

        fm.Close()
        ' Result reflects only how the dialog closed, not the entered values.
        Return Result
    End Function
End Class
