' Maintains per-employee savings and loan records, either as a grid for the selected group
' filtered by view, or as a single detail record for the selected employee. Execute reloads data
' through a Place instance according to ViewMode. In detail mode, a missing record is created
' first and then loaded. Load wires up Manager, the grid, the filter commands and a fixed mode
' dropdown. The three buttons, shown only in edit mode, write bound fields and set the start month
' to the month after the main date picker's date.
Imports Lanlerix.Common
Imports Lanlerix.Controls
Imports Lanlerix.Kadry.Logic

Public Class frmPlacePozyczki
    Inherits KadryApplication.Controls.BaseFormFiltr

    ''' <summary>
    ''' Employee id, re-read from fMain at the start of every Execute call.
    ''' </summary>
    Private _PracID As Int64

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        _PracID = fMain.PracownicyWybor1.CurrentID
        Dim db As New Place
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case Me.ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        With Manager
                            .ParameterCollection("@prac_id").Value = _PracID
                            ' Loads the detail record using the @prac_id parameter set just above.
                            .CommandClick(0, vbNullString, False)
                            ' When the employee has no record, one is added and Execute runs again
                            ' so that the new record is the one shown.
                            If Not .IsRecord Then
                                db.PozyczkiRecordAdd(_PracID)
                                Execute("refresh")
                            End If
                        End With
                        ' The filter only feeds the list query, so it is disabled in detail mode.
                        Me.XPanelFiltr.Enabled = False
                        lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.CurrentPracName
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        ' The group id and the selected filter index choose the rows shown in the
                        ' grid.
                        Me.DsGridList.Fill(db.PozyczkiDataForGrid(fMain.PracownicyWybor1.CurrentGroupID, Me.XPanelFiltr.CurrentIndex))
                        Me.XPanelFiltr.Enabled = True
                        lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.CmbDzialy.Text
                End Select
        End Select
    End Sub

    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        ' The saving, credit and payout actions are offered only while the record is being edited.
        Me.btnKredyt.Visible = EditMode
        Me.btnOszczedzanie.Visible = EditMode
        Me.btnWyplac.Visible = EditMode
    End Sub

    Default Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            ' Edit is the only operation allowed; every other operation returns False.
            Select Case Operation
                Case Lanlerix.Controls.Stale.Allow.Edit
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim db As New Place
        db.PozyczkiFillManager(Manager)
        Manager.AddControls(Me)
        db.PozyczkiInitGrid(Me.DsGridList)
        With Me.XPanelFiltr
            .CaptionText = "Widok: Wszystkie"
            ' These are four filter views; Execute reads the selected one through
            ' XPanelFiltr.CurrentIndex.
            .Commands.Add("Wszystkie", "0", 0, True, True)
            .Commands.Add("Oszczędzanie", "1", 0, True, True)
            .Commands.Add("Pożyczki", "2", 0, True, True)
            .Commands.Add("Nieczynne", "3", 0, True, True)
        End With

        ' New values default to the month and year of the main form's date picker.
        dsMIesiac.DefaultValue = fMain.DateTimePicker1.Value.Month
        dsROk.DefaultValue = fMain.DateTimePicker1.Value.Year

        'Drop down tryb
        Dim dt As New DataTable("tryby")
        Dim dr As DataRow
        dt.Columns.Add("id", GetType(Int64))
        dt.Columns.Add("name", GetType(String))

        dr = dt.NewRow
        dr(0) = 0
        dr(1) = "Nie pobieraj raty"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr(0) = 1
        dr(1) = "Tryb oszczędzania"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr(0) = 2
        dr(1) = "Tryb spłacania"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr(0) = 3
        dr(1) = "Tryb oszczędzania i spłacania"
        dt.Rows.Add(dr)

        dsTryb.SetData(dt, False)

        Me.XPanelFiltr.Enabled = False
    End Sub

    Sub Oszczedzaj()
        Dim kwota As Decimal
        ' Cancelling leaves every field unchanged. The prompt is prefilled from dsRata, although
        ' the result goes to dsRata_o.
        If Not Utility.MyInputBox("Podaj kwotę raty", kwota, dsRata.Text, "Oszczędzanie") Then
            Exit Sub
        End If

        dsRata_o.Value = kwota
        dsTryb.Value = 1
        UstawDate_o()

    End Sub

    Sub Kredyt()
        Dim kwota As Decimal = 0.0, rata As Decimal
        If Not Utility.MyInputBox("Podaj kwotę kredytu", kwota, CStr(kwota), "Kredyt") Then
            Exit Sub
        End If

        ' The suggested installment is the amount divided by 12, rounded to 0.01. For example,
        ' 1000 gives 83.33.
        rata = Formating.Zaokr(kwota / 12, 0.01D)
        If Not Utility.MyInputBox("Podaj kwotę raty", rata, CStr(rata), "Kredyt") Then
            Exit Sub
        End If

        ' The balance drops by the credit amount whatever the next answer is. For example, a
        ' balance of 0 and a credit of 1000 give -1000.
        dsStanKonta.Value -= kwota

        ' Answering Yes adds the credit to the payout; answering No stores 0 there.
        If MsgBox("Dodać kwotę kredytu do wypłaty", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Kredyt") = MsgBoxResult.Yes Then
            dsKredyt.Value = kwota
        Else
            dsKredyt.Value = 0
        End If

        dsRata.Value = rata
        dsTryb.Value = 2

        UstawDate()
    End Sub

    Sub Wyplac()

        ' The savings balance moves into dsKredyt, then the savings balance, savings installment
        ' and mode are cleared.
        dsKredyt.Value = dsStanKonta_o.Value
        dsStanKonta_o.Value = 0
        dsRata_o.Value = 0
        dsTryb.Value = 0

        UstawDatewyplac()
    End Sub

    Private Sub UstawDate_o()
        Dim data As Date
        data = fMain.DateTimePicker1.Value
        ' December rolls over to month 1 of the next year; any other month m becomes m+1 in the
        ' same year.
        If data.Month = 12 Then
            dsMIesiac_o.Value = 1
            dsROk_o.Value = data.Year + 1
        Else
            dsMIesiac_o.Value = data.Month + 1
            dsROk_o.Value = data.Year
        End If

        MsgBox("Sprawdź czy w oknie znajduje się prawidłowa data rozpoczęcia operacji pobierania kwoty z wynagrodzenia.", MsgBoxStyle.Information, "Oszczędzanie")
    End Sub

    ''' <summary>
    ''' Applies the same next-month rule, but writes to dsMIesiac and dsROk instead of the _o
    ''' fields.
    ''' </summary>
    Private Sub UstawDate()
        Dim data As Date
        data = fMain.DateTimePicker1.Value
        If data.Month = 12 Then
            dsMIesiac.Value = 1
            dsROk.Value = data.Year + 1
        Else
            dsMIesiac.Value = data.Month + 1
            dsROk.Value = data.Year
        End If

        MsgBox("Sprawdź czy w oknie znajduje się prawidłowa data rozpoczęcia operacji pobierania raty z wynagrodzenia.", MsgBoxStyle.Information, "Rata")
    End Sub

    ''' <summary>
    ''' Also writes to dsMIesiac and dsROk, so a payout shares the start month fields with the
    ''' credit installment.
    ''' </summary>
    Private Sub UstawDatewyplac()
        Dim data As Date
        data = fMain.DateTimePicker1.Value
        If data.Month = 12 Then
            dsMIesiac.Value = 1
            dsROk.Value = data.Year + 1
        Else
            dsMIesiac.Value = data.Month + 1
            dsROk.Value = data.Year
        End If

        MsgBox("Sprawdź czy w oknie znajduje się prawidłowa data wypłaty.", MsgBoxStyle.Information, "Wypłata")
    End Sub

    Private Sub btnOszczedzanie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOszczedzanie.Click
        Oszczedzaj()
    End Sub

    Private Sub btnKredyt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKredyt.Click
        Kredyt()
    End Sub

    Private Sub btnWyplac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWyplac.Click
        Wyplac()
    End Sub
End Class
