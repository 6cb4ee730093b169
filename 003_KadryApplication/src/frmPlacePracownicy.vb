' Shows one employee's pay components for a chosen year and pay definition number, and lets the
' user add, delete or edit them. Execute with "show" or "refresh" reads the current employee and
' year from the main form, updates the criteria label and refills the grid. The selected entry in
' the filter panel gives the definition number (1 to 20) that every query and delete uses. Delete
' and Edit call Execute("refresh") after a change, so the grid and PracID are read again from the
' main form.
Option Strict Off
Option Explicit On

Imports Lanlerix.Controls
Imports Lanlerix.Kadry.Logic

Public Class frmPlacePracownicy
    Inherits KadryApplication.Controls.BaseFormFiltr


    ''' <summary>
    ''' Set only in Execute, so Delete and SkladnikiShow use the employee picked at the last show or
    ''' refresh.
    ''' </summary>
    Dim PracID As Long

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                ' Employee and year are read fresh from the main form on every show or refresh,
                ' not kept from an earlier call.
                PracID = fMain.PracownicyWybor1.CurrentID
                _ROk = fMain.DateTimePicker1.Value.Year
                Call SkladnikiShow()
                lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text & ", na rok " & _ROk
        End Select
    End Sub

    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Select Case Operation
                ' Only these three commands are enabled on this form; every other operation
                ' returns False.
                Case Lanlerix.Controls.Stale.Allow.Add, Lanlerix.Controls.Stale.Allow.Edit, Lanlerix.Controls.Stale.Allow.Delete
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Add
                Call Add()
                ' Cancel is set to True after Add and Edit but left unchanged after Delete.
                Cancel = True
            Case Lanlerix.Controls.Stale.CommandType.Delete
                Call Delete()
            Case Lanlerix.Controls.Stale.CommandType.Edit
                Call Edit()
                Cancel = True
        End Select
    End Sub

#Region " Properties "
    Private WriteOnly Property EditMode() As Boolean
        Set(ByVal Value As Boolean)
            Me.XPanelFiltr.Enabled = Not Value
        End Set
    End Property

    Private _ROk As Integer
    ''' <summary>
    ''' Converts the zero-based filter index to a one-based number: the fifth entry, "Definicja nr
    ''' 5", has index 4 and gives 5.
    ''' </summary>
    Public ReadOnly Property NrDefPlacy() As Integer
        Get
            Return Me.XPanelFiltr.CurrentIndex + 1
        End Get
    End Property

#End Region

#Region " Form "

    Private Sub frmPracDane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With XPanelTryb
            ' The mode panel is fixed at index 2 and disabled, so the user cannot change it on
            ' this form.
            .CurrentIndex = 2
            .Enabled = False
        End With


        With XPanelFiltr
            .CaptionText = "Widok: Definicja nr 1"
            With .Commands
                ' Entries are added in order with keys "0" to "19", so an entry's index is one
                ' less than its definition number.
                .Add("Definicja nr 1", "0", 0, True, True)
                .Add("Definicja nr 2", "1", 0, True, True)
                .Add("Definicja nr 3", "2", 0, True, True)
                .Add("Definicja nr 4", "3", 0, True, True)
                .Add("Definicja nr 5", "4", 0, True, True)
                .Add("Definicja nr 6", "5", 0, True, True)
                .Add("Definicja nr 7", "6", 0, True, True)
                .Add("Definicja nr 8", "7", 0, True, True)
                .Add("Definicja nr 9", "8", 0, True, True)
                .Add("Definicja nr 10", "9", 0, True, True)
                .Add("Definicja nr 11", "10", 0, True, True)
                .Add("Definicja nr 12", "11", 0, True, True)
                .Add("Definicja nr 13", "12", 0, True, True)
                .Add("Definicja nr 14", "13", 0, True, True)
                .Add("Definicja nr 15", "14", 0, True, True)
                .Add("Definicja nr 16", "15", 0, True, True)
                .Add("Definicja nr 17", "16", 0, True, True)
                .Add("Definicja nr 18", "17", 0, True, True)
                .Add("Definicja nr 19", "18", 0, True, True)
                .Add("Definicja nr 20", "19", 0, True, True)
            End With
        End With

        Dim Skladnik As New Lanlerix.Kadry.Logic.Place()
        ' The Place logic sets up the grid's columns before Execute fills it with rows.
        Skladnik.DefiniowaniePlacInitGrid(Me.DsGridList)
    End Sub
#End Region

#Region " Add Delete Edit "
    Private Sub Add()
        fMain.ShowKreator("place.prac")
    End Sub

    Private Sub Delete()
        ' A missing selection shows its own message; any other exception shows its own text.
        Dim Item As Lanlerix.Controls.dsGrid.dsGridItem = Nothing
        Try
            Item = DsGridList.SelectedItem
            ' With no selection, Item is Nothing and reading Key throws, which the filtered Catch
            ' below handles.
            Dim KeyID As Long = Item.Key

            Dim c As String
            ' The prompt reuses the criteria label, which holds the employee and year, plus the
            ' first column of the selected row.
            c = "Czy na pewno usunąć z definicji płac " & vbCrLf & "pracownika: " & lblKryteria.Text _
                & vbCrLf & " składnik: " & Item(0)
            If MsgBox(c, vbQuestion + vbYesNo) = vbYes Then
                Dim Skladnik As New Lanlerix.Kadry.Logic.Place()
                ' The delete is scoped by employee, definition number and the row key.
                Skladnik.SkladnikPracDelete(enTypWyboruOsoby.Pracownik, PracID, NrDefPlacy, KeyID)

                Call Execute("refresh")
            End If
        Catch When Item Is Nothing
            MsgBox("Nie wybrano elementu", vbInformation)
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try

    End Sub

    Private Sub Edit()
        Dim nBegin, nEnd As Date
        Dim KeyID As Long
        Try
            Dim Item As Lanlerix.Controls.dsGrid.dsGridItem = DsGridList.SelectedItem
            ' Any failure while reading the selection is reported as no selection, and the edit
            ' stops.
            KeyID = Item.Key
        Catch
            MsgBox("Nie wybrano elementu", vbInformation)
            Exit Sub
        End Try

        Dim Skladnik As New Lanlerix.Kadry.Logic.Place()
        Dim fzmiana As New PlacePracownikaZmiany()
        Dim data As Date = CType(fMain.DateTimePicker1.Value, Date)

        ' nBegin and nEnd start as default Dates and are passed, with the main form's date, to
        ' SkladnikPracGetPeriod. They then go to the dialog.
        Skladnik.SkladnikPracGetPeriod(KeyID, nBegin, nEnd, data)

        ' The period is changed and the grid refreshed only when the dialog returns True.
        If fzmiana.DataObowiazywaniaGet(nBegin, nEnd) Then
            Skladnik.SkladnikPracChangePeriod(KeyID, nBegin, nEnd)
            Call Execute("refresh")
        End If

    End Sub

    Private Sub SkladnikiShow()
        Dim Skladnik As New Lanlerix.Kadry.Logic.Place()
        ' Rows are filtered by employee, definition number and year.
        Dim dt As DataTable = Skladnik.SkladnikiPracFiltr(PracID, NrDefPlacy, _ROk)
        DsGridList.Fill(dt)
    End Sub

#End Region


    Private Sub lstSkladniki_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A double-click leads to the same confirmation prompt before deleting.
        Delete()
    End Sub

    Private Sub frmPlacePracownicy_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.SuspendLayout()
        ' Keeps the info panel 10 px above the bottom, with equal side margins: if the client area
        ' is 800x500, the panel is 40 high and Left is 8, then Top is 450 and Width is 784.
        Me.panelInfo.Top = Me.ClientSize.Height - Me.panelInfo.Height - 10
        Me.panelInfo.Width = Me.ClientSize.Width - 2 * Me.panelInfo.Left
        Me.ResumeLayout()
    End Sub
End Class
