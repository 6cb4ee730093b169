' Applies one bulk change of department, bank, tax office, PIT identifier or occupational type to
' everyone, to the department or to the single employee currently chosen on the main form's
' selector. Execute with "show" or "refresh" runs Init, which rebuilds the scope list and lookup
' lists. The OK handler first lists each chosen setting in a confirmation prompt. It then passes
' the scope position and the ID from GetPracDzialID to a KL setter for each setting that has a
' value.
Imports Lanlerix.Controls
Imports KadryApplication.modMain
Imports Lanlerix.Kadry.Logic

Public Class frmOperacjeGrupowe

    Private KL As New Kadry
    ''' <summary>
    ''' Remembers the scope choice across refreshes. -1 means nothing has been chosen yet, so the
    ''' first Init selects the department entry.
    ''' </summary>
    Private lastIndex As Integer = -1
    ''' <summary>
    ''' Kept False while Init rebuilds the list, because clearing and adding items raises
    ''' SelectedIndexChanged, which would otherwise overwrite lastIndex.
    ''' </summary>
    Private IndexMonitor As Boolean = False

    Private Sub frmOperacjeGrupowe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            ' Returns False for every operation.
            GetAllowCommand = False
        End Get
    End Property

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Init()
        End Select
        ' Runs for every procedure name, not just "show" and "refresh".
        lblKryteria.Text = "Wybierz grupę i rodzaj operacji"
    End Sub

    Private Sub dsPracWyb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dsPracWyb.SelectedIndexChanged
        If IndexMonitor Then lastIndex = dsPracWyb.SelectedIndex
    End Sub

    Private Sub Init()
        IndexMonitor = False
        dsPracWyb.Items.Clear()
        dsPracWyb.Items.Add("Wszyscy")
        ' The labels copy the main selector's current text, so they go stale until Init runs
        ' again.
        dsPracWyb.Items.Add("Dział: " & fMain.PracownicyWybor1.CmbDzialy.Text)
        dsPracWyb.Items.Add("Pracownik: " & fMain.PracownicyWybor1.cmbPracownicy.Text)
        If lastIndex = -1 Then
            dsPracWyb.SelectedIndex = 1
            lastIndex = 1
        Else
            dsPracWyb.SelectedIndex = lastIndex
        End If
        IndexMonitor = True
        dsDzial.SetData(KL.GrupyList(), True)
        With New CalritixCommon
            dsBank.SetData(.BankiListShort(0), True)
            dsUS.SetData(.UrzedySkarboweListShort(0), True)
        End With
        With New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
            dsIdentyfikatorPIT.SetData(.GetDictionaryTable("identyfikatorpit", "string"), True)
        End With
    End Sub

    ''' <summary>
    ''' Index 0 (everyone) yields 0, 1 yields the current group ID and 2 the current employee ID.
    ''' Any other index yields Nothing, which CLng converts to 0.
    ''' </summary>
    Private Function GetPracDzialID() As Object
        Select Case dsPracWyb.SelectedIndex
            Case 0
                Return 0
            Case 1
                Return fMain.PracownicyWybor1.CurrentGroupID
            Case 2
                Return fMain.PracownicyWybor1.CurrentID
        End Select
        Return Nothing
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim Komunikat As String
        Komunikat = "Dla wybranych pracowników - zgodnie z dokonanym wyborem zostanie zapisana w bazie zmiana następujących ustawień" & vbNewLine
        If dsDzial.SelectedIndex <> -1 Then Komunikat &= "Dział na: " & dsDzial.Text & vbNewLine
        If dsBank.SelectedIndex <> -1 Then Komunikat &= "Bank na: " & dsBank.Text & vbNewLine
        If dsUS.SelectedIndex <> -1 Then Komunikat &= "Urząd Skarbowy na: " & dsUS.Text & vbNewLine
        If dsIdentyfikatorPIT.SelectedIndex <> -1 Then Komunikat &= "Identyfikator PIT na: " & dsIdentyfikatorPIT.Text & vbNewLine
        ' Occupational type is free text, so it is checked for emptiness rather than for a
        ' selected index.
        If dsTypZawodowy.Text <> "" Then Komunikat &= "Typ zawodowy na: " & dsTypZawodowy.Text & vbNewLine
        Komunikat &= vbNewLine & "Kontynuować ?"
        If MsgBox(Komunikat, vbQuestion Or vbYesNo, "Uwaga") = MsgBoxResult.No Then Exit Sub
        ' Single quotes are stripped from DbStringValue before conversion, so "'12'" becomes 12.
        If dsBank.SelectedIndex <> -1 Then KL.SetBank(dsPracWyb.SelectedIndex, CLng(GetPracDzialID()), CLng(dsBank.DbStringValue.Replace("'", "")))
        If dsUS.SelectedIndex <> -1 Then KL.SetUS(dsPracWyb.SelectedIndex, CLng(GetPracDzialID()), CLng(dsUS.DbStringValue.Replace("'", "")))
        ' Sends the list position of the chosen item rather than a value taken from it.
        If dsIdentyfikatorPIT.SelectedIndex <> -1 Then KL.SetIdentyfikatorPIT(dsPracWyb.SelectedIndex, CLng(GetPracDzialID()), CLng(dsIdentyfikatorPIT.SelectedIndex))
        If dsTypZawodowy.Text <> "" Then KL.SetTypZawodowy(dsPracWyb.SelectedIndex, CLng(GetPracDzialID()), dsTypZawodowy.Text.Trim)
        ' This is the only change that refreshes the main form's employee list.
        If dsDzial.SelectedIndex <> -1 Then
            KL.SetDzial(dsPracWyb.SelectedIndex, CLng(GetPracDzialID()), CLng(dsDzial.DbStringValue.Replace("'", "")))
            fMain.PracownicyWybor1.Execute("REFRESH.LIST")
        End If
        MsgBox("Operacje wykonane", MsgBoxStyle.Information)
    End Sub

End Class
