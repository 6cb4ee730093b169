''' <summary>
''' Two modal-dialog wrappers. DataObowiazywaniaGet preloads frmOkresObowiazywaniaSkladnika with the
''' ByRef dates' months and years and writes back first-of-month dates. It returns True only for an
''' accepted, ordered range. Choose shows frmPracWybor and stores a non-empty selected ID through
''' Kadry.PracChoosenIdSave.
''' </summary>
Public Class PlacePracownikaZmiany
    ''' <summary>
    ''' otwiera formularz w ktorym operator podaje "od"- "do"...
    ''' </summary>
    Public Function DataObowiazywaniaGet(ByRef DataOd As Date, ByRef DataDO As Date) As [Boolean]
        Dim formaData As New frmOkresObowiazywaniaSkladnika()

        formaData.dsMiesOd.Value = DataOd.Month
        formaData.dsRokOd.Value = DataOd.Year

        formaData.dsMIesDO.Value = DataDO.Month
        formaData.dsRokDo.Value = DataDO.Year

        formaData.ShowDialog()

        If formaData.DialogResult = DialogResult.OK Then

            ' The day is always 1, so both ends mean whole months. Equal months pass the check
            ' below as a one-month range.
            DataOd = DateSerial(CInt(formaData.dsRokOd.Value), CInt(formaData.dsMiesOd.Value), 1)

            DataDO = DateSerial(CInt(formaData.dsRokDo.Value), CInt(formaData.dsMIesDO.Value), 1)

            If DataOd > DataDO Then

                MsgBox("data 'od' nie może byc późniejsza niż data 'do'", MsgBoxStyle.Critical)
                ' The ByRef dates have already been overwritten when this returns False.
                Return False
            End If

            Return True
        Else
            Return False
        End If
    End Function

End Class

Public Class cPracWybor
    Public Function Choose() As Boolean
        Dim frmPrac As New frmPracWybor
        frmPrac.ShowDialog()

        Dim ok As Boolean = False
        If frmPrac.DialogResult = DialogResult.OK Then
            Dim wybIDString As String

            Dim Kadry As New Lanlerix.Kadry.Logic.Kadry

            wybIDString = frmPrac.SelectedID


            ' An OK with an empty ID still makes Choose return False.
            If wybIDString <> "" And Not (wybIDString Is Nothing) Then 'gdyby ktos nie wybral pracownika w userformie
                Kadry.PracChoosenIdSave(wybIDString)
                ok = True

            End If

        End If
        frmPrac.Close()
        Choose = ok
    End Function
End Class
