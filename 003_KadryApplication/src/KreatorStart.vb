' A first-run form that offers default setup: a standard work calendar and holidays, settlement
' periods, a base salary component, the accident insurance rate and the company's entitlement to
' pay benefits. On load it fills suggested amounts from stored financial constants for the date in
' fMain.DateTimePicker1. CheckCurrentlyDOne then disables options that are already configured and
' picks the starting tab. ExecuteCommands applies each checked option through Place, CzasPracy and
' Firma for that date's year. Checkbox handlers keep dependent inputs enabled only while their
' option is checked.
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic
Public Class KreatorStart


#Region "Form"

    Private Sub KreatorStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Pierwszy start"
        lblKryteria.Text = "Pomoc w ustawieniu standardowych opcji"

        cmbSchemat.SelectedIndex = 0
        cmbDataWyplaty.SelectedIndex = 0

        Dim wynagrodzenie As Decimal
        With New Place
            Dim DataStala As DateTime
            DataStala = fMain.DateTimePicker1.Value
            ' A stored value of 0 means no minimum wage constant exists for the date, so 1500 is
            ' suggested instead.
            wynagrodzenie = .StalaFinansowaGet(Place.enStaleFinansowe.Wynagrodzenie_minimalne, DataStala, False)
            If wynagrodzenie = 0 Then
                wynagrodzenie = 1500
            End If
            Me.dsWynZasKwota.Value = wynagrodzenie

            'dla procent stałą
            wynagrodzenie = (.StalaFinansowaGet(Place.enStaleFinansowe.Wypadkowe_Składka, DataStala, False)) * 100
            If wynagrodzenie = 0 Then
                wynagrodzenie = 1.8D
            End If
            Me.dsSkladkaWypadkowa.Value = wynagrodzenie
        End With

        ' Runs after the defaults are filled, so it can disable options that are already
        ' configured.
        CheckCurrentlyDOne()

    End Sub

#End Region

#Region "Mouse ShowInfo"

    Private Sub chkStandardowyKalendarz_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStandardoweswieta.MouseEnter, _
        chkWYnZasDoPrac.MouseEnter, chkWynZasadnicze.MouseEnter, chkStandardowyKalendarz.MouseEnter, chkOKresyRozliczeniowe.MouseEnter, _
        chkFirmaUprawniona.MouseEnter, cmbDataWyplaty.MouseEnter, cmbSchemat.MouseEnter, chkKalPrac.MouseEnter, dsWynZasKwota.MouseEnter, dsSkladkaWypadkowa.MouseEnter

        ' The hovered control's name selects the hint; on leave, "standard" restores the general
        ' text.
        ShowInfo(CType(sender, Control).Name)

    End Sub

    Private Sub chkStandardowyKalendarz_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStandardoweswieta.MouseLeave, _
        chkWYnZasDoPrac.MouseLeave, chkWynZasadnicze.MouseLeave, chkStandardowyKalendarz.MouseLeave, chkOKresyRozliczeniowe.MouseLeave, _
        chkFirmaUprawniona.MouseLeave, cmbDataWyplaty.MouseLeave, cmbSchemat.MouseLeave, chkKalPrac.MouseLeave, dsWynZasKwota.MouseLeave, dsSkladkaWypadkowa.MouseLeave

        ShowInfo("standard")

    End Sub
#End Region

#Region "Check changes"

    ''' <summary>
    ''' The work-days option, schema choice and holidays option only make sense when a standard
    ''' calendar is created.
    ''' </summary>
    Private Sub chkStandardowyKalendarz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStandardowyKalendarz.CheckedChanged

        Dim sw As Boolean = chkStandardowyKalendarz.Checked

        chkKalPrac.Enabled = sw
        cmbSchemat.Enabled = sw
        chkStandardoweswieta.Enabled = sw

    End Sub

    Private Sub chkOKresyRozliczeniowe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOKresyRozliczeniowe.CheckedChanged
        cmbDataWyplaty.Enabled = chkOKresyRozliczeniowe.Checked
    End Sub

    Private Sub chkWynZasadnicze_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWynZasadnicze.CheckedChanged
        dsWynZasKwota.Enabled = chkWynZasadnicze.Checked
        chkWYnZasDoPrac.Enabled = chkWynZasadnicze.Checked
    End Sub

    Private Sub chkSkladkaWypadkowa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSkladkaWypadkowa.CheckedChanged
        dsSkladkaWypadkowa.Enabled = chkSkladkaWypadkowa.Checked
    End Sub

#End Region

#Region "Button 1 EXECUTE FINAL COMMAND"

    ''' <summary>
    ''' Each step runs only if its checkbox is checked, except the final benefits-entitlement
    ''' update, which always writes the checkbox state.
    ''' </summary>
    Protected Overrides Sub ExecuteCommands()

        Dim Rok As Integer = fMain.DateTimePicker1.Value.Year
        Dim myPlace As Place = New Place
        Dim czas As CzasPracy = New CzasPracy
        Dim idKalendarza As Long

        idKalendarza = 0
        If chkStandardowyKalendarz.Checked Then
            ' The calendar name is "Standard - " plus the selected schema text, and the schema
            ' index is passed as the scheme number.
            idKalendarza = czas.KalendarzCreate("Standard - " & Me.cmbSchemat.SelectedItem, Rok, cmbSchemat.SelectedIndex, chkKalPrac.Checked)
        End If

        If chkStandardoweswieta.Checked Then
            czas.WolneWKalendarzuSet(0, Rok)
        End If

        If chkOKresyRozliczeniowe.Checked Then
            ' Payout option index 0 passes False; any other index passes True.
            myPlace.OkresyStandCreate(1, Rok, IIf(cmbDataWyplaty.SelectedIndex = 0, False, True), False)
            fMain.FillOkresy()
        End If

        If chkWynZasadnicze.Checked Then
            Dim zas As Decimal = CDec(dsWynZasKwota.Value)
            ' Runs RemoveDefForPrac before adding the component, so the new amount is the one that
            ' follows.
            myPlace.RemoveDefForPrac()
            myPlace.SkladnikStandardAdd(Place.enSkladnikiStandardowe.PodstawaWynagrodzenia, "Wynagrodzenie zasadnicze " & zas, zas, chkWYnZasDoPrac.Checked)
        End If

        If chkSkladkaWypadkowa.Checked Then 'update skladke wypadkowa
            Dim DataODTask, DataDOTask As DateTime
            ' The contribution period runs from 1 April to 31 March. For a picker date in February
            ' of Rok, the period is 1 April of Rok-1 to 31 March of Rok; from April onward it is 1
            ' April of Rok to 31 March of Rok+1.
            If fMain.DateTimePicker1.Value < DateSerial(Rok, 4, 1) Then
                DataODTask = DateSerial(Rok - 1, 4, 1)
                DataDOTask = DateSerial(Rok, 3, 31)
            Else
                DataODTask = DateSerial(Rok, 4, 1)
                DataDOTask = DateSerial(Rok + 1, 3, 31)
            End If
            ' Builds a '#'-separated command: "add", the constant's id, the rate as a fraction
            ' (1.8 becomes 0.018), "1", start and end dates, "1" and the description.
            Dim sqlTask As String = "add#" & CInt(Place.enStaleFinansowe.Wypadkowe_Składka) & "#" & Formating.ToDBNumeric(dsSkladkaWypadkowa.Value / 100) & _
            "#" & "1" & "#" & Formating.ToDBDate(DataODTask, True) & "#" & Formating.ToDBDate(DataDOTask, True) & "#1" & "#" & "Składka wypadkowa"
            myPlace.AktualizujZmienne(sqlTask)
        End If

        Dim priv As Firma = New Firma(False)
        priv.UpdateFirmaUprawnionaDoZasilkow(chkFirmaUprawniona.Checked)

    End Sub

#End Region

#Region "CheckCurrently done"

    ''' <summary>
    ''' Disables options that are already configured and picks the starting tab index in
    ''' counter1krok. If both the calendar and holidays exist, it starts on tab 1. If both periods
    ''' and base salary also exist, it moves to tab 2. If the accident rate also exists, it returns
    ''' to tab 0.
    ''' </summary>
    Private Sub CheckCurrentlyDOne()

        Dim counter As Integer = 0
        Dim counter1krok As Object = 0
        Dim rok As Integer

        Dim czas As CzasPracy = New CzasPracy 'sprawdzenie kalendarzy
        ' Any existing calendar disables this option, whatever its year.
        If czas.KalendarzList().Rows.Count > 0 Then
            chkStandardowyKalendarz.Checked = False
            chkStandardowyKalendarz.Enabled = False
            chkStandardowyKalendarz.Text &= " - wyłaczono (zdefiniowano kalendarz)"
            counter += 1
        End If

        rok = fMain.DateTimePicker1.Value.Year
        If czas.isSwietaStandardowe(rok) Then
            chkStandardoweswieta.Checked = False
            chkStandardoweswieta.Enabled = False
            chkStandardoweswieta.Text &= " - wyłaczono (zdefiniowano)"
            counter += 1
        Else
            ' Unlike the calendar option, holidays and periods are re-checked and enabled when
            ' nothing exists for the year.
            chkStandardoweswieta.Checked = True
            chkStandardoweswieta.Enabled = True
        End If

        ' The counter is reset only when both first-tab items are done; otherwise later counts add
        ' to it but can no longer advance the tab.
        If counter = 2 Then
            counter1krok = 1
            counter = 0
        End If

        Dim myPlace As New Place
        If myPlace.OkresyList(rok).Rows.Count > 0 Then
            chkOKresyRozliczeniowe.Checked = False
            chkOKresyRozliczeniowe.Enabled = False
            chkOKresyRozliczeniowe.Text &= " - wyłaczono (zdefiniowano okresy)"
            counter += 1
        Else
            chkOKresyRozliczeniowe.Checked = True
            chkOKresyRozliczeniowe.Enabled = True
        End If

        If myPlace.isZasadniczeMinimalneZdefiniowane(fMain.DateTimePicker1.Value) Then
            chkWynZasadnicze.Enabled = False
            chkWynZasadnicze.Checked = False
            dsWynZasKwota.Enabled = False
            chkWYnZasDoPrac.Enabled = False
            counter += 1
        End If

        If counter = 2 And counter1krok = 1 Then
            counter1krok = 2
            counter = 0
        End If

        If myPlace.StalaFinansowaGet(Place.enStaleFinansowe.Wypadkowe_Składka, fMain.DateTimePicker1.Value, False) <> 0 Then
            chkSkladkaWypadkowa.Enabled = False
            chkSkladkaWypadkowa.Checked = False
            dsSkladkaWypadkowa.Enabled = False
            counter += 1
        End If

        Dim priv As Firma = New Firma(False)
        ' Only companies that are not ZakladDo20osob get the entitlement pre-checked; the others
        ' keep the form's default.
        If Not priv.ZakladDo20osob Then
            chkFirmaUprawniona.Checked = True
        End If


        If counter = 1 And counter1krok = 2 Then
            counter1krok = 0
        End If

        TabControl1.SelectedIndex = counter1krok

    End Sub

#End Region


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Help is opened for this form's FormName.
        fMain.ShowHelp(Me.FormName)
    End Sub

End Class
