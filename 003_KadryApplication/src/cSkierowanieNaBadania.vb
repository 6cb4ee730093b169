''' <summary>
''' Looks up the employee by ID and pre-fills the referral dialog with their position and the
''' caller's parameters. On OK, it hands the form's parameters back through the ByRef argument and
''' returns True; otherwise it returns False without reassigning Params.
''' </summary>
Public Class cSkierowanieNaBadania

    Function GetParameters(ByVal PracID As Long, ByRef Params As Hashtable) As Boolean
        Dim P As Lanlerix.Kadry.Logic.Kadry.cPracownik
        Dim F As New frmSkierowanieNaBadania
        P = New Lanlerix.Kadry.Logic.Kadry.cPracownik(PracID)
        F.txtStanowisko.Value = P.Stanowisko
        F.Parameters = Params
        F.ShowDialog()
        If F.DialogResult = DialogResult.OK Then
            Params = F.Parameters
            F.Close()
            Return True
        Else
            F.Close()
            Return False
        End If
    End Function

End Class
