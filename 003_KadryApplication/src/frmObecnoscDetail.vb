' Entry and review of detailed attendance: one tab writes hours for a group or a single employee
' over a chosen period, and the other tab shows a day-by-day grid of the group's month. Execute
' takes the date and the group/employee from fMain and stores them in _data, _pracId and _GroupID,
' which every later method reads. Entry goes through WprowadzObecnosc and then, if confirmed,
' ObecnoscSetImport; the grid is rebuilt by ObecnoscShow whenever the second tab is shown. The
' active tab also decides whether the view filter panel is usable.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common.Formating

Public Class frmObecnoscDetail
    Inherits KadryApplication.Controls.BaseFormFiltr

    Private _data As Date
    Private _pracId As Long
    Private _GroupID As Long

    Private CzasPracy As New CzasPracy

    ''' <summary>
    ''' Only a Case Else branch exists, so every operation is reported as not allowed.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get

            Select Case Operation

                Case Else
                    Return False
            End Select
        End Get
    End Property

    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        btnOK.Visible = EditMode
        chkAutomatSet.Visible = EditMode

        lstObecnoscTyp.Enabled = EditMode
        lstPrac.Enabled = EditMode
        lstOkres.Enabled = EditMode

        Panel1.Enabled = EditMode
        Panel2.Enabled = EditMode
        Panel3.Enabled = EditMode

    End Sub

    ''' <summary>
    ''' Each call rewrites the list captions so they match the new date and selection, and rebuilds
    ''' the grid only while its tab is visible.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        _data = fMain.DateTimePicker1.Value.Date
        lstOkres.Items(0) = "Miesiąca: " & _data.Month
        ' The week ranges start at the chosen day itself: for the 10th, the week is 10th to 16th
        ' and the working week 10th to 14th.
        lstOkres.Items(1) = "Tygodnia: od " & GetFormatToShow(TypeCode.DateTime, _data) & " do " & GetFormatToShow(TypeCode.DateTime, _data.AddDays(6))
        lstOkres.Items(2) = "Tygodnia roboczego: od " & GetFormatToShow(TypeCode.DateTime, _data) & " do " & GetFormatToShow(TypeCode.DateTime, _data.AddDays(4))
        lstOkres.Items(3) = "Dnia: " & GetFormatToShow(TypeCode.DateTime, _data)

        _pracId = fMain.PracownicyWybor1.CurrentID
        _GroupID = fMain.PracownicyWybor1.CurrentGroupID
        lstPrac.Items(0) = "Wybrana grupa: " & fMain.PracownicyWybor1.CmbDzialy.Text
        lstPrac.Items(1) = "Wybrana osoba: " & fMain.PracownicyWybor1.cmbPracownicy.Text

        If TabControl1.SelectedIndex = 1 Then ObecnoscShow()

        ShowStatus()
    End Sub

    Private Sub WprowadzObecnosc()
        Dim Okres As enTypWyboruOsoby
        Dim WybranoID As Long
        Dim dataStart, dataEnd As DateTime

        ' Only these two hour boxes are validated; with either invalid nothing is written.
        If Not dsGodzin.IsValid Or Not dsGodzinyNocne.IsValid Then
            Beep()
            Exit Sub
        End If

        'wybór pracowników
        If lstPrac.SelectedIndex = 0 Then
            Okres = enTypWyboruOsoby.Grupa
            WybranoID = _GroupID
        Else
            Okres = enTypWyboruOsoby.Pracownik
            WybranoID = _pracId
        End If

        'wybór przedziału czasowego
        Select Case lstOkres.SelectedIndex
            Case 0 'miesiac
                ' For a date on the 10th of a 30-day month this gives the 1st to the 30th; the
                ' other cases count forward from _data, and the day case uses one date for both
                ' ends.
                dataStart = DateSerial(_data.Year, _data.Month, 1)
                dataEnd = DateSerial(_data.Year, _data.Month, Date.DaysInMonth(_data.Year, _data.Month))
            Case 1
                dataStart = _data
                dataEnd = _data.AddDays(6)
            Case 2
                dataStart = _data
                dataEnd = _data.AddDays(4)
            Case 3
                dataStart = _data 'data od
                dataEnd = _data 'data do
        End Select

        Me.Cursor = Cursors.WaitCursor
        ' Type index 0 sends -1 in all eight hour arguments, the same state in which the handler
        ' for lstObecnoscTyp disables those boxes.
        If lstObecnoscTyp.SelectedIndex = 0 Then
            CzasPracy.ObecnoscDetailSet(Okres, WybranoID, dataStart, dataEnd, chkWolne.Checked, chkUmowy.Checked, _
                                        -1D, _
                                        -1D, _
                                        -1D, _
                                        -1D, _
                                        -1D, _
                                        -1D, _
                                        -1D, _
                                        -1D)
        Else
            CzasPracy.ObecnoscDetailSet(Okres, WybranoID, dataStart, dataEnd, chkWolne.Checked, chkUmowy.Checked, _
                                        CDec(dsGodzin.Value), _
                                        CDec(dsN0.Value), _
                                        CDec(dsN1.Value), _
                                        CDec(dsN2.Value), _
                                        CDec(dsN3.Value), _
                                        CDec(dsGodzinyRazem.Value), _
                                        CDec(dsGodzinyNocne.Value), _
                                        CDec(dsOdpracowane.Value))
        End If


        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ObecnoscShow()
        Me.Cursor = Cursors.WaitCursor
        Dim nr As Integer

        ' NoRefresh stays set while columns are rebuilt and rows filled, and is cleared only at
        ' the end.
        With DsGrid1
            .NoRefresh = True
            .Columns.Clear()
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Pracownik", 160, HorizontalAlignment.Left, ""))
            ' One column per day of the month after the employee column, so column index n is day
            ' n, and a final Suma column.
            For nr = 1 To Date.DaysInMonth(_data.Year, _data.Month)
                .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader(nr, 40, HorizontalAlignment.Center, "", GetType(Decimal)))
            Next
            .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Suma", 80, HorizontalAlignment.Center, "", GetType(Decimal)))

            ' The grid always uses the group id, whatever lstPrac says; the filter index chooses
            ' the view (0, 1 or 2 as added in Load).
            .Fill(CzasPracy.ObecnoscDetaleGet(_GroupID, _data.Year, _data.Month, XPanelFiltr.CurrentIndex, [Global].SystemGodzinowy))
            ' Only the "przepracowane + nieobecność" view gets the absence marks added.
            If XPanelFiltr.CurrentIndex = 2 Then
                PokazNiebecnosci(DsGrid1)
            End If

            .NoRefresh = False
        End With

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PokazNiebecnosci(ByVal grid As Lanlerix.Controls.dsGrid)

        Dim Cz As New CzasPracy
        Dim it, col As Integer
        Dim PraID As Integer

        With grid
            ' Each row key is read as the employee id.
            For it = 0 To .Items.Count - 1
                PraID = .Items(it).Key
                For col = 1 To .Columns.Count - 1
                    ' Only empty cells are checked, so any value already filled in is never
                    ' replaced by an absence mark.
                    If .Items(it).Column(col) = "" Then
                        ' The absence ID is used as a Boolean: any non-zero ID marks the day "N".
                        If Cz.NieobecnosciwDniu(PraID, DateSerial(_data.Year, _data.Month, col)).ID Then
                            .Items(it).Column(col) = "N"
                        End If
                    End If
                Next
            Next
        End With
        Cz = Nothing
    End Sub

    Private Sub ShowStatus()
        Dim msg As String = ""
        Select Case TabControl1.SelectedIndex
            ' The filter panel only affects the grid, so it is disabled on the entry tab and
            ' enabled and raised on the grid tab.
            Case 0
                msg = "Wprowadzanie obecnośći"
                XPanelFiltr.Enabled = False
            Case 1
                msg = "Dla: " & fMain.PracownicyWybor1.CmbDzialy.Text & ", w " & _data.Month & "/" & _data.Year
                XPanelFiltr.Enabled = True
                XPanelFiltr.BringToFront()
        End Select

        lblKryteria.Text = msg
    End Sub
    Private Sub frmObecnoscDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' All three choice lists start at index 0: first type, whole month, whole group.
        lstObecnoscTyp.SelectedIndex = 0
        lstOkres.SelectedIndex = 0
        lstPrac.SelectedIndex = 0

        Dim cfg As Lanlerix.Common.Xml.VariableInFile
        With XPanelFiltr
            .CaptionText = "Widok: godz. przepracowane"
            ' The order of these three commands gives the indexes 0, 1 and 2 that ObecnoscShow
            ' passes on and tests.
            .Commands.Add("godz. przepracowane", "0", 0, True, True)
            .Commands.Add("godz. nocne", "1", 0, True, True)
            .Commands.Add("godz. przepracowane + nieobecność", "2", 0, True, True)
            .Width += 50
            .Enabled = False
        End With
        XPanelTryb.Visible = False

        cfg = New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        ' The automatic-update choice is kept between sessions under this key; the Closing handler
        ' writes it back.
        chkAutomatSet.Checked = cfg.GetVariable("obecnosc", "detale.auto.akt", "")

        ' Every hour box gets the same hour system as the global setting, so it holds values in
        ' the format the subtraction and CzasPracy calls use.
        dsGodzinyNocne.SystemGodzinowy = [Global].SystemGodzinowy
        dsGodzin.SystemGodzinowy = [Global].SystemGodzinowy
        dsGodzinyRazem.SystemGodzinowy = [Global].SystemGodzinowy
        dsN0.SystemGodzinowy = [Global].SystemGodzinowy
        dsN1.SystemGodzinowy = [Global].SystemGodzinowy
        dsN2.SystemGodzinowy = [Global].SystemGodzinowy
        dsN3.SystemGodzinowy = [Global].SystemGodzinowy
        dsOdpracowane.SystemGodzinowy = [Global].SystemGodzinowy
    End Sub

    Private Sub frmObecnoscDetail_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim cfg As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        cfg.SetVariable("obecnosc", "detale.auto.akt", chkAutomatSet.Checked)
    End Sub

    Private Sub lstObecnoscTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstObecnoscTyp.SelectedIndexChanged
        Dim pom As Boolean
        ' Index 0 disables all eight hour boxes, and any other index enables them.
        pom = IIf(lstObecnoscTyp.SelectedIndex = 0, False, True)
        dsGodzin.Enabled = pom
        dsN0.Enabled = pom
        dsN1.Enabled = pom
        dsN2.Enabled = pom
        dsN3.Enabled = pom
        dsGodzinyRazem.Enabled = pom
        dsGodzinyNocne.Enabled = pom
        dsOdpracowane.Enabled = pom
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Nothing is written unless OperationAllowed passes for this form.
        If Not OperationAllowed(FormName, False) Then Exit Sub

        Dim aktualizuj As Boolean
        Dim Okres As enTypWyboruOsoby
        Dim WybranoID As Long

        WprowadzObecnosc()

        ' With automatic update checked the question is skipped and the import always runs.
        aktualizuj = chkAutomatSet.Checked
        If Not aktualizuj Then
            aktualizuj = IIf(MsgBox("Zaktualizować kartoteki obecności pracowników?", _
                MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Obecność") = _
                MsgBoxResult.Yes, True, False)
        End If
        If aktualizuj Then
            Me.Cursor = Cursors.WaitCursor

            If lstPrac.SelectedIndex = 0 Then
                Okres = enTypWyboruOsoby.Grupa
                WybranoID = _GroupID
            Else
                Okres = enTypWyboruOsoby.Pracownik
                WybranoID = _pracId
            End If

            ' The import covers the whole month of _data whatever period was chosen for entry, for
            ' the group or the employee as picked in lstPrac.
            CzasPracy.ObecnoscSetImport(Okres, WybranoID, _data.Year, _data.Month, [Global].SystemGodzinowy)

            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Switching to the grid tab rebuilds it from current data before the status text is
        ' updated.
        If TabControl1.SelectedIndex = 1 Then ObecnoscShow()
        ShowStatus()
    End Sub

    Private Sub dsGodzinyRazem_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsGodzinyRazem.Validated, dsN0.Validated, dsN1.Validated, dsN2.Validated, dsN3.Validated
        ' Entering a total or an overtime sets the normative hours to the total less the overtime,
        ' so the total typed before or after the overtime gives the same day.
        Dim Godziny As Decimal = dsGodzinyRazem.Value
        ' Each of the four overtime boxes is subtracted in turn: a total of 10 with 2 in dsN0 and
        ' 1 in dsN1 gives 7 normative hours in decimal mode.
        For Each N As Lanlerix.Controls.dsTextBox In New Lanlerix.Controls.dsTextBox() {dsN0, dsN1, dsN2, dsN3}
            ' IIf evaluates both branches, so OdejmijGodziny is called even in decimal mode,
            ' though its result is used only when the hour system is on.
            Godziny = IIf([Global].SystemGodzinowy, CzasPracy.OdejmijGodziny(Godziny, N.Value), Godziny - N.Value)
        Next
        dsGodzin.Value = Godziny
    End Sub
End Class
