' Shows and edits one employee's monthly hours record, or a list of records for a group, for the
' month chosen on the main form. Execute is the entry point: it copies the selected date and
' employee id from the main form into `_data` and `_PracID`. Every other method reads those two
' fields, so Execute must run before them. In detail view a missing record is created and then
' reloaded. Button helpers fill in standard hours, add up totals, clear fields or compute overtime
' over past months. After a confirmed OK, overtime for the year is checked.
Imports Lanlerix.Controls.Stale

Public Class frmObecnosc
    Inherits KadryApplication.Controls.BaseFormList
#Region " Variables Area "
    ''' <summary>
    ''' One shared logic instance serves all loads, calendar lookups and hour arithmetic on this
    ''' form.
    ''' </summary>
    Private CzasPracyLogic As New Lanlerix.Kadry.Logic.CzasPracy
    ''' <summary>
    ''' Date taken from the main form's picker on each Execute; only its Year and Month are used.
    ''' </summary>
    Private _data As Date
    ''' <summary>
    ''' Employee id taken from the main form's selector on each Execute; all helpers act on this id.
    ''' </summary>
    Private _PracID As Long
#End Region

#Region " Methods Area "
    ''' <summary>
    ''' The base handler runs first and may set Cancel. After an uncancelled OK, overtime is tested
    ''' for the employee over the whole year of `_data`. After an uncancelled Edit, focus goes to
    ''' the normal-hours field.
    ''' </summary>
    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
        If Command = Lanlerix.Controls.Stale.CommandType.OK And Cancel = False Then
            CzasPracyLogic.TestNadgodzin(_PracID, _data.Year)
        End If
        If Command = Lanlerix.Controls.Stale.CommandType.Edit And Cancel = False Then
            Me.dsGodzinyNormalne.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Edit is the only operation allowed; every other operation returns False.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Select Case Operation
                Case Lanlerix.Controls.Stale.Allow.Edit
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The caller's State is ignored, and False is always passed to the base. Because a literal is
    ''' passed, the caller's ByRef variable is not changed.
    ''' </summary>
    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        MyBase.Manager_ParentRefresh(False)
    End Sub

    ''' <summary>
    ''' The date and employee are re-read before the Select, so both views use the current
    ''' selection. Only "show" and "refresh" do further work; any other name just updates the two
    ''' fields.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        _data = fMain.DateTimePicker1.Value
        _PracID = fMain.PracownicyWybor1.CurrentID
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case ViewMode
                    Case enViewMode.Detail
                        With Manager
                            ' The query's employee, year and month parameters must be set before
                            ' Show, which loads the row matching them.
                            .ParameterCollection("@prac_id").Value = _PracID
                            .ParameterCollection("@rok").Value = _data.Year
                            .ParameterCollection("@miesiac").Value = _data.Month
                            .CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", False)
                            ' With no row found and the employee employed in that month, a record
                            ' is created and Execute("refresh") runs again to load it. For months
                            ' outside employment, the form stays empty.
                            If Not .IsRecord Then
                                Dim pracownik As New Lanlerix.Kadry.Logic.Kadry.cPracownik(_PracID)
                                If pracownik.JestZatrudniony(_data.Month, _data.Year) Then
                                    UstawObecnosc()
                                    Execute("refresh")
                                End If
                            End If
                        End With
                        ' The calendar summary is rebuilt after every detail load, whether or not
                        ' a record was found.
                        ShowKalendarz()
                    Case enViewMode.List
                        ' List view loads rows for the selector's current group rather than a
                        ' single employee, then brings the grid and mode panel to the front.
                        DsGridList.Fill(CzasPracyLogic.ObecnoscDataForGrid(_data.Year, _data.Month, fMain.PracownicyWybor1.CurrentGroupID))
                        DsGridList.BringToFront()
                        XPanelTryb.BringToFront()
                End Select
                ' The month is concatenated without padding, so single-digit months appear as one
                ' digit before the dash.
                Me.lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.CurrentPracName & " na " & _data.Month & "-" & _data.Year
        End Select
    End Sub

    ''' <summary>
    ''' The row key is written into the main form's selector, not into `_PracID` directly. The
    ''' refresh then reads it back through Execute.
    ''' </summary>
    Protected Overrides Sub DsGridItemDblCLick(ByVal Item As Lanlerix.Controls.dsGrid.dsGridItem)
        ViewMode = enViewMode.Detail
        fMain.PracownicyWybor1.CurrentID = Item.Key
        Execute("refresh")
    End Sub

    ''' <summary>
    ''' Only the three helper buttons follow edit mode; the overtime-period button is not toggled
    ''' here.
    ''' </summary>
    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        btnStandard.Visible = EditMode
        Button2.Visible = EditMode
        btnSuma.Visible = EditMode
    End Sub

    ''' <summary>
    ''' The logic call gets a freshly cleared hours structure for a single person and the current
    ''' year and month. The caller reloads afterwards to show the result.
    ''' </summary>
    Private Sub UstawObecnosc()
        Dim Obecnosc As Lanlerix.Kadry.Logic.CzasPracy.StructObecnoscGodziny
        Obecnosc.Clear()
        CzasPracyLogic.ObecnoscSetInMonth(Lanlerix.Kadry.Logic.enTypWyboruOsoby.Single, _PracID, _data.Year, _data.Month, Obecnosc, False)
    End Sub

    ''' <summary>
    ''' The calendar grid is rebuilt with two rows, keyed "0" and "1". Working hours use the
    ''' "##0.00" format, so 168 displays as 168 with two decimals.
    ''' </summary>
    Private Sub ShowKalendarz()
        Dim kalendarz As Lanlerix.Kadry.Logic.CzasPracy.structKalendarz
        kalendarz = CzasPracyLogic.KalendarzGetForPrac(_PracID, _data.Month, _data.Year, SystemGodzinowy)

        Me.dsgKalendarz.Items.Clear()

        Dim items() As String
        items = New String() {"Godziny robocze", Format(kalendarz.GodzinyRobocze, "##0.00")}
        dsgKalendarz.Items.Add(New Lanlerix.Controls.dsGrid.dsGridItem("0", items, -1))
        items = New String() {"Dni robocze", kalendarz.DniRobocze}
        dsgKalendarz.Items.Add(New Lanlerix.Controls.dsGrid.dsGridItem("1", items, -1))
    End Sub

    Private Sub MarkField(ByVal Field As Lanlerix.Controls.dsTextBox, ByVal State As Boolean)
        ' IIf returns Object, which is converted back to Color. Lavender marks a field, and White
        ' restores it.
        Dim Color As Color = IIf(State, Drawing.Color.Lavender, Drawing.Color.White)
        Field.BackColor = Color
    End Sub
    ''' <summary>
    ''' Normal hours, total hours and days worked are filled from the month's calendar minus
    ''' absences. If the employee is not employed that month, a message is shown and no field
    ''' changes.
    ''' </summary>
    Private Sub Standard()
        Dim DniPrzepracowane As Integer
        Dim GodzinyNormalne, GodzinyRazem As Decimal
        Dim KalendarzInfo As Lanlerix.Kadry.Logic.CzasPracy.structKalendarz
        Dim NieobecnosciObliczeniowe As Lanlerix.Kadry.Logic.CzasPracy.structNieobecnosciObliczeniowe
        Dim Pracownik As New Lanlerix.Kadry.Logic.Kadry.cPracownik(_PracID)

        If Not Pracownik.JestZatrudniony(_data.Month, _data.Year) Then
            MsgBox(Pracownik.JestZatrudnionyMSG, MsgBoxStyle.Critical, "Czas pracy")
            Return
        End If
        KalendarzInfo = CzasPracyLogic.KalendarzGetForPrac(_PracID, _data.Month, _data.Year, SystemGodzinowy)
        Dim ZaznaczMacierzynskiDodatkowy As Boolean = CzasPracyLogic.CheckZaznaczMacierzynskiDodatkowy(_PracID, _data.Year, _data.Month)
        'wartość dla filtrowania wymusza pobranie wyłącznie nieobecności obniżających obecność
        NieobecnosciObliczeniowe = CzasPracyLogic.NieobecnosciZMniejszajaceObecnoscGet(_PracID, _data.Month, _data.Year, SystemGodzinowy, Lanlerix.Kadry.Logic.CzasPracy.enNieobecnosciTypy.Wszystkie, ZaznaczMacierzynskiDodatkowy)


        GodzinyNormalne = 0
        GodzinyRazem = 0
        ' In the hourly system, subtraction goes through OdejmijGodziny, and its formatted result
        ' has spaces removed before conversion to Decimal. Otherwise plain decimal subtraction is
        ' used. Both fields receive the same value.
        If SystemGodzinowy Then

            GodzinyNormalne = CType(Lanlerix.Common.Formating.FormatToDecimal(CzasPracyLogic.OdejmijGodziny(KalendarzInfo.GodzinyRobocze, NieobecnosciObliczeniowe.GodzinyNieobecnosciRobocze)).Replace(" ", ""), Decimal)
            GodzinyRazem = CType(Lanlerix.Common.Formating.FormatToDecimal(CzasPracyLogic.OdejmijGodziny(KalendarzInfo.GodzinyRobocze, NieobecnosciObliczeniowe.GodzinyNieobecnosciRobocze)).Replace(" ", ""), Decimal)
        Else
            GodzinyNormalne = KalendarzInfo.GodzinyRobocze - NieobecnosciObliczeniowe.GodzinyNieobecnosciRobocze
            GodzinyRazem = KalendarzInfo.GodzinyRobocze - NieobecnosciObliczeniowe.GodzinyNieobecnosciRobocze
        End If
        ' Results below zero are clamped. For example, 160 working hours minus 168 absence hours
        ' stores 0, not -8.
        If GodzinyNormalne < 0 Then GodzinyNormalne = 0
        If GodzinyRazem < 0 Then GodzinyRazem = 0
        Me.dsGodzinyNormalne.Value = GodzinyNormalne
        Me.dsGodzinyRazem.Value = GodzinyRazem

        ' For example, 21 working days minus 3 absence days gives 18; a negative result becomes 0.
        DniPrzepracowane = KalendarzInfo.DniRobocze - NieobecnosciObliczeniowe.DniNieobecnosciRobocze
        If DniPrzepracowane < 0 Then DniPrzepracowane = 0
        Me.dsDniPrzepracowane.Text = DniPrzepracowane
    End Sub

    ''' <summary>
    ''' Worked days, hours and overtime fields are set to zero; `dsNadgodziny0` is set through
    ''' Value, the rest through Text. The overtime-period field is left as it was.
    ''' </summary>
    Private Sub Clear()
        Me.dsDniPrzepracowane.Text = 0
        Me.dsodpracowane.Text = 0


        Me.dsGodzinyNocne.Text = 0
        Me.dsGodzinyNormalne.Text = 0

        Me.dsGodzinyRazem.Text = 0

        Me.dsNadgodziny0.Value = 0
        Me.dsNadgodziny.Text = 0

        Me.dsNadgodziny2.Text = 0
        Me.DSNadgodziny3.Text = 0

    End Sub

    ''' <summary>
    ''' Normal hours, the four overtime fields and `dsodpracowane` are added and written to the
    ''' total field, replacing any value Standard put there. In the hourly system each step goes
    ''' through DodajGodziny, starting from 0; otherwise plain addition is used, e.g. 160 + 8 + 0 +
    ''' 0 + 0 + 4 = 172.
    ''' </summary>
    Private Sub Suma()
        Dim Godziny As Decimal = 0
        If SystemGodzinowy Then
            Godziny = CzasPracyLogic.DodajGodziny(Godziny, Me.dsGodzinyNormalne.Value)
            Godziny = CzasPracyLogic.DodajGodziny(Godziny, Me.dsNadgodziny0.Value)
            Godziny = CzasPracyLogic.DodajGodziny(Godziny, Me.dsNadgodziny.Value)
            Godziny = CzasPracyLogic.DodajGodziny(Godziny, Me.dsNadgodziny2.Value)
            Godziny = CzasPracyLogic.DodajGodziny(Godziny, Me.DSNadgodziny3.Value)
            Godziny = CzasPracyLogic.DodajGodziny(Godziny, Me.dsodpracowane.Value)
        Else
            Godziny += Me.dsGodzinyNormalne.Value
            Godziny += Me.dsNadgodziny0.Value
            Godziny += Me.dsNadgodziny.Value
            Godziny += Me.dsNadgodziny2.Value
            Godziny += Me.DSNadgodziny3.Value
            Godziny += Me.dsodpracowane.Value
        End If
        Me.dsGodzinyRazem.Value = Godziny
    End Sub
#End Region

#Region " Handles Area "

    ''' <summary>
    ''' The manager is set up for this form and bound to its controls, and both grids get their
    ''' columns. Each hour field is told whether the hourly system is active, matching the branch
    ''' the helpers take.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CzasPracyLogic.ObecnoscFillManager(Manager)
        Manager.AddControls(Me)

        CzasPracyLogic.ObecnoscInitGrid(DsGridList)
        With dsgKalendarz.Columns
            .Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Cecha", 160, Windows.Forms.HorizontalAlignment.Left, "Kalendarz"))
            .Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Wartość", 80, Windows.Forms.HorizontalAlignment.Right, ""))
        End With

        dsGodzinyNocne.SystemGodzinowy = SystemGodzinowy
        dsGodzinyNormalne.SystemGodzinowy = SystemGodzinowy
        dsGodzinyRazem.SystemGodzinowy = SystemGodzinowy
        dsNadgodziny.SystemGodzinowy = SystemGodzinowy
        dsNadgodziny0.SystemGodzinowy = SystemGodzinowy
        dsNadgodziny2.SystemGodzinowy = SystemGodzinowy
        DSNadgodziny3.SystemGodzinowy = SystemGodzinowy
        dsodpracowane.SystemGodzinowy = SystemGodzinowy
    End Sub

    Private Sub btnSuma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuma.Click
        Suma()
    End Sub

    Private Sub btnStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStandard.Click
        Standard()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Clear()
    End Sub

    ''' <summary>
    ''' While the pointer is over a button, the fields that button will overwrite are highlighted.
    ''' </summary>
    Private Sub btnSuma_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuma.MouseEnter
        MarkField(Me.dsGodzinyRazem, True)
    End Sub
    Private Sub btnSuma_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuma.MouseLeave
        MarkField(Me.dsGodzinyRazem, False)
    End Sub

    Private Sub btnStandard_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStandard.MouseEnter
        MarkField(Me.dsGodzinyNormalne, True)
        MarkField(Me.dsDniPrzepracowane, True)
    End Sub
    Private Sub btnStandard_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStandard.MouseLeave
        MarkField(Me.dsGodzinyNormalne, False)
        MarkField(Me.dsDniPrzepracowane, False)
    End Sub

    Private Sub btnClear_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.MouseEnter
        MarkField(Me.dsGodzinyNormalne, True)
        MarkField(Me.dsDniPrzepracowane, True)
        MarkField(Me.dsGodzinyNocne, True)
        MarkField(Me.dsGodzinyRazem, True)
        MarkField(Me.dsNadgodziny0, True)
        MarkField(Me.dsNadgodziny, True)
        MarkField(Me.dsNadgodziny2, True)
        MarkField(Me.DSNadgodziny3, True)
    End Sub
    Private Sub btnClear_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave
        MarkField(Me.dsGodzinyNormalne, False)
        MarkField(Me.dsDniPrzepracowane, False)
        MarkField(Me.dsGodzinyNocne, False)
        MarkField(Me.dsGodzinyRazem, False)
        MarkField(Me.dsNadgodziny0, False)
        MarkField(Me.dsNadgodziny, False)
        MarkField(Me.dsNadgodziny2, False)
        MarkField(Me.DSNadgodziny3, False)
    End Sub

    Private Sub btnWyliczNadgodziny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWyliczNadgodziny.Click
        WyliczNadgodziny()

    End Sub
    ''' <summary>
    ''' The user is asked how many previous months to use, with "3" offered by default. Only when
    ''' the input box confirms is the result for `_PracID`, counted back from `_data`'s month,
    ''' written to the overtime-period field.
    ''' </summary>
    Private Sub WyliczNadgodziny()
        Dim Wartosc As Int32
        If Lanlerix.Common.Utility.MyInputBox("Z ilu poprzednich miesięcy wyliczyć wartość?", Wartosc, "3", "Wprowadź wartość") Then
            Me.dsNadgodzinyOkres.Value = CzasPracyLogic.NadgodzinyWOkresie(_PracID, _data.Year, _data.Month, Wartosc, SystemGodzinowy)
        End If

    End Sub
#End Region

End Class
