' Shows an employee's leave entitlement for the year chosen on the main form, either as one
' editable record or as a grid for the selected group, and lets the user recompute or simulate it.
' Execute reads the employee and date from the main form's pickers and fills whichever view
' ViewMode selects. In detail mode, when no record is found, it runs the calculation silently and
' refreshes again. Double-clicking a grid row switches to detail mode for that row's employee. The
' Count and Oblicz buttons appear only after an Add command.
Imports Lanlerix.Controls.Stale
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Controls

Public Class frmPracUrlop
    Inherits KadryApplication.Controls.BaseFormList

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region "Klasa bazowa"

    ''' <summary>
    ''' Only Add is enabled; every other operation returns False.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Allow) As Boolean
        Get
            Select Case Operation
                Case Allow.Add
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Ignores the incoming State and always passes False to the base class.
    ''' </summary>
    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        MyBase.Manager_ParentRefresh(False)
    End Sub

    ''' <summary>
    ''' "show" and "refresh" are handled the same way; any other procedure name does nothing here.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                Select Case ViewMode
                    Case enViewMode.Detail
                        With Manager
                            .ParameterCollection("@prac_id").Value = modMain.fMain.PracownicyWybor1.CurrentID
                            ' Only the year of the picked date is used as the key, so any date in
                            ' the same year loads the same record.
                            .ParameterCollection("@rok_id").Value = modMain.fMain.DateTimePicker1.Value.Year

                            .CommandClick(CommandType.Show, "", False)

                            ' When the employee has no record for the year, the entitlement is
                            ' calculated without messages, and a non-empty result triggers another
                            ' refresh so the new record is loaded.
                            If Not .IsRecord() Then
                                If ObliczUrlop(False) <> "" Then Me.Execute("refresh")
                            End If
                        End With

                        lblKryteria.Text = "Dla: " & modMain.fMain.PracownicyWybor1.CurrentPracName
                    Case enViewMode.List
                        Dim Ob As New CzasPracy

                        ' The grid lists the picked year for the group currently selected on the
                        ' main form.
                        DsGridList.Fill(Ob.UrlopDataForGrid(modMain.fMain.DateTimePicker1.Value.Year, modMain.fMain.PracownicyWybor1.CurrentGroupID))
                        DsGridList.BringToFront()
                        XPanelTryb.BringToFront()

                        lblKryteria.Text = "Dla: " & modMain.fMain.PracownicyWybor1.CmbDzialy.Text
                End Select
        End Select
    End Sub

    Protected Overrides Sub DsGridItemDblCLick(ByVal Item As dsGrid.dsGridItem)
        ViewMode = enViewMode.Detail
        ' CurrentID must be set before Execute, because Execute reads the employee from the picker
        ' rather than from the grid item.
        modMain.fMain.PracownicyWybor1.CurrentID = Item.Key

        Execute("refresh")
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        ' The base class runs first and may set Cancel; only then are the calculation buttons
        ' shown for Add and hidden for every other command.
        MyBase.CommandClick(Command, OptionalParameter, Cancel)

        If Not Cancel Then
            Select Case Command
                Case CommandType.Add
                    btnCount.Visible = True
                    btnOblicz.Visible = True
                Case Else
                    btnCount.Visible = False
                    btnOblicz.Visible = False
            End Select
        End If

    End Sub

#End Region

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Ob As New CzasPracy

        ' Manager is filled with the leave fields before AddControls binds this form's controls to
        ' it.
        Ob.UrlopFillManager(Manager)
        Manager.AddControls(Me)

        'uzupelnienie naglowkow tabelki
        Ob.UrlopInitGrid(DsGridList)

        ' All six leave fields follow the same global hour-based flag that Przelicz and
        ' ObliczUrlop use.
        dsNALEZNY.SystemGodzinowy = [Global].SystemGodzinowy
        dsPOZOSTALO.SystemGodzinowy = [Global].SystemGodzinowy
        dsRAZEM_NALEZNY.SystemGodzinowy = [Global].SystemGodzinowy
        dsurlopuzupelniajacy.SystemGodzinowy = [Global].SystemGodzinowy
        dsWYKORZYSTANE.SystemGodzinowy = [Global].SystemGodzinowy
        dsZ_ZESZLEGO.SystemGodzinowy = [Global].SystemGodzinowy

    End Sub

    Private Sub btnCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCount.Click
        Przelicz()
    End Sub

    Private Sub btnCount_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCount.MouseEnter
        ' Highlights the two fields that Przelicz overwrites while the pointer is over the button.
        MarkField(dsRAZEM_NALEZNY, True)
        MarkField(dsPOZOSTALO, True)
    End Sub

    Private Sub btnCount_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCount.MouseLeave
        MarkField(dsRAZEM_NALEZNY, False)
        MarkField(dsPOZOSTALO, False)
    End Sub

    Private Sub btnOblicz_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOblicz.MouseEnter
        ' Highlights the three fields while the pointer is over Oblicz; MouseLeave turns them back
        ' to white.
        MarkField(dsNALEZNY, True)
        MarkField(dsZ_ZESZLEGO, True)
        MarkField(dsPRZYSLUGUJEOD, True)
    End Sub

    Private Sub btnOblicz_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOblicz.MouseLeave
        MarkField(dsNALEZNY, False)
        MarkField(dsZ_ZESZLEGO, False)
        MarkField(dsPRZYSLUGUJEOD, False)
    End Sub

    Private Sub btnOblicz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOblicz.Click
        Dim _Ob As frmMain = modMain.fMain
        Dim _Cancel As Boolean = False

        ' Cancels the current edit through the main form's command bar before calculating, so the
        ' refresh that follows reloads the record.
        _Ob.xpCommand_ExternalClick("cancel", _Cancel)

        ObliczUrlop(True)

        Execute("refresh")
    End Sub

    Private Sub btnSymulacja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSymulacja.Click
        SymulacjaZwolnienia()
    End Sub

#Region "Funkcje prywatne"

    Private Sub MarkField(ByVal Field As dsTextBox, ByVal State As Boolean)
        ' IIf returns Object, which is converted to Color on assignment.
        Dim _Color As Color = IIf(State, Color.Lavender, Color.White)

        Field.BackColor = _Color
    End Sub

    Private Function ObliczUrlop(ByVal ShowInfo As Boolean) As String
        Dim o As New CzasPracy

        ' Passes Date.MinValue instead of a dismissal date, unlike SymulacjaZwolnienia, which
        ' passes the date the user typed.
        Return o.UrlopOblicz(modMain.fMain.PracownicyWybor1.CurrentID, modMain.fMain.DateTimePicker1.Value.Date, [Global].SystemGodzinowy, ShowInfo, Date.MinValue)
    End Function

    Private Sub SymulacjaZwolnienia()
        Dim _Data As Date
        Dim _DataOK As Boolean
        Dim _Message As String

        ' Asks again until the text parses as a date; empty input, including Cancel, leaves
        ' without calculating.
        Do
            Dim _StrData As String = InputBox("Podaj date zwolnienia pracownika", "Symulacja urlopu", modMain.fMain.DateTimePicker1.Value.Date)

            If _StrData = "" Then Exit Sub

            If IsDate(_StrData) Then
                _Data = CDate(_StrData)
                _DataOK = True
            End If
        Loop While Not _DataOK

        Dim o As New CzasPracy

        'Przelicznik przyjmuje jako parametr aktualny rok, ale liczy urlop na date zwolnienia
        _Message = o.UrlopOblicz(modMain.fMain.PracownicyWybor1.CurrentID, modMain.fMain.DateTimePicker1.Value.Date, [Global].SystemGodzinowy, True, _Data)

        ' Printing is offered only when the calculation returned a message; the message and the
        ' simulation date go to the "urlop.symulacja" printout.
        If _Message <> "" Then
            If MsgBox("Wydrukować wyniki symulacji ?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Wydruk") = MsgBoxResult.Yes Then
                Dim o1 As New WydrukiHashTable

                o1.Add("message", _Message)
                o1.Add("data.symulacji", _Data)

                PrintStart("urlop.symulacja", o1, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Total due = due + carried over + supplementary, and remaining = total − used; in day mode,
    ''' 20 + 5 + 0 = 25 and 25 − 12 = 13.
    ''' </summary>
    Private Sub Przelicz()
        Dim o As New CzasPracy
        Dim _Razem As Decimal = 0

        If [Global].SystemGodzinowy Then
            ' In hour-based mode the values are combined through DodajGodziny and OdejmijGodziny
            ' instead of plain decimal arithmetic.
            _Razem = o.DodajGodziny(_Razem, dsNALEZNY.Value)
            _Razem = o.DodajGodziny(_Razem, dsZ_ZESZLEGO.Value)
            _Razem = o.DodajGodziny(_Razem, dsurlopuzupelniajacy.Value)
        Else
            _Razem += dsNALEZNY.Value
            _Razem += dsZ_ZESZLEGO.Value
            _Razem += dsurlopuzupelniajacy.Value
        End If

        dsRAZEM_NALEZNY.Value = _Razem

        If [Global].SystemGodzinowy Then
            dsPOZOSTALO.Value = o.OdejmijGodziny(_Razem, dsWYKORZYSTANE.Value)
        Else
            dsPOZOSTALO.Value = _Razem - dsWYKORZYSTANE.Value
        End If
    End Sub

#End Region

End Class
