' Lists amounts from ZaliczkiNaWyplate for either one employee in a year or a group in a month,
' switched by filter panel index 0 or 1. Execute("show"/"refresh") reads the main form's date,
' fills the grid through Place and rewrites the criteria label. CommandClick adds, changes or
' deletes a record through Place, then calls Execute("refresh") so the grid shows the result. The
' load handler sets up the grid columns and the two filter choices before any fill.
Option Explicit On 

Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common

Public Class frmPlaceZaliczki
    Inherits Controls.BaseFormSplit

    ''' <summary>
    ''' Gives the employee ID for filter index 0 and the group ID for index 1; any other index falls
    ''' through and yields the Long default of 0.
    ''' </summary>
    Private ReadOnly Property SpecialPracID() As Long
        Get
            Select Case XPanelFiltr.CurrentIndex
                Case 0
                    Return fMain.PracownicyWybor1.CurrentID

                Case 1
                    Return fMain.PracownicyWybor1.CurrentGroupID
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Date captured on each show or refresh and reused for the criteria label.
    ''' </summary>
    Dim _Data As System.DateTime

    Public Overloads Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Dim Pr As Lanlerix.Kadry.Logic.Place

        Select Case ProcedureName
            Case "show", "refresh"
                _Data = fMain.DateTimePicker1.Value

                ' The grid is filled only in List view mode, but the label below is rewritten in
                ' every mode.
                Select Case ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        Pr = New Lanlerix.Kadry.Logic.Place
                        Dim pracID As Long
                        pracID = Me.SpecialPracID

                        ' The filter index goes with the ID so that Place can tell whether the ID
                        ' is an employee or a group.
                        DsGridList.Fill(Pr.ZaliczkiNaWyplateDataForGrid(Me.XPanelFiltr.CurrentIndex, pracID, _Data))
                End Select

                Select Case XPanelFiltr.CurrentIndex
                    Case 0
                        Me.lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.cmbPracownicy.Text & ", " & _Data.Year & " (nowa: " & _Data.Month & ")"

                    Case 1
                        Me.lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.CmbDzialy.Text.Trim & ", " & _Data.Month & "-" & _Data.Year
                End Select
        End Select
    End Sub

    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, _
       ByVal OptionalParameter As String, ByRef Cancel As Boolean)

        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Add
                Dim pln As Decimal
                ' The prompt reuses the criteria label so it names the current employee or group;
                ' "100" is the suggested default.
                Utility.MyInputBox("Wprowadź kwotę zaliczki dla: " & Me.lblKryteria.Text, pln, "100", "Wprowadź wartość")

                Dim Pr As New Lanlerix.Kadry.Logic.Place
                ' Reads the date picker at click time rather than _Data.
                Pr.ZaliczkiNaWyplateAdd(XPanelFiltr.CurrentIndex, SpecialPracID, fMain.DateTimePicker1.Value, pln)
                Execute("refresh")

            Case Lanlerix.Controls.Stale.CommandType.Edit
                If Not DsGridList.SelectedItem Is Nothing Then

                    ' Grid columns used here: 0 is the name, 1 is the amount, 2 is the year and 3
                    ' is the month.
                    Dim pln As Decimal = CDec(DsGridList.SelectedItem.Column(1))
                    Utility.MyInputBox("Wprowadź nową kwotę zaliczki dla: " & DsGridList.SelectedItem.Column(0), pln, CStr(pln), "Wprowadź wartość")

                    ' Year from column 2 and month from column 3 give the first day of that month.
                    Dim d As System.DateTime = DateSerial(CInt(DsGridList.SelectedItem.Column(2)), CInt(DsGridList.SelectedItem.Column(3)), 1)
                    Dim Pr As New Lanlerix.Kadry.Logic.Place
                    Pr.ZaliczkiNaWyplateChange(CLng(DsGridList.SelectedItem.Key), d, pln)
                    Execute("refresh")
                End If

            Case Lanlerix.Controls.Stale.CommandType.Delete
                If Not DsGridList.SelectedItem Is Nothing Then
                    If MsgBox("Usunąć zaliczkę dla: " & DsGridList.SelectedItem.Column(0), MsgBoxStyle.YesNo, "Usunąć") = MsgBoxResult.Yes Then
                        Dim d As System.DateTime = DateSerial(CInt(DsGridList.SelectedItem.Column(2)), CInt(DsGridList.SelectedItem.Column(3)), 1)
                        Dim Pr As New Lanlerix.Kadry.Logic.Place
                        Pr.ZaliczkiNaWyplateDelete(0, CLng(DsGridList.SelectedItem.Key), d)
                        Execute("refresh")
                    End If
                End If
        End Select

        ' Set for every command, whether it was handled here or not.
        Cancel = True
    End Sub

    Protected Overrides Sub DsGridItemDblCLick(ByVal Item As Lanlerix.Controls.dsGrid.dsGridItem)
        Dim Cancel As Boolean
        ' The Cancel value returned by CommandClick is ignored.
        CommandClick(Lanlerix.Controls.Stale.CommandType.Edit, "", Cancel)
    End Sub

    'uwalnianie accessow
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            ' Only Add, Edit and Delete return True; every other operation falls through to False.
            Select Case Operation
                Case Lanlerix.Controls.Stale.Allow.Add, Lanlerix.Controls.Stale.Allow.Edit, Lanlerix.Controls.Stale.Allow.Delete
                    Return True

            End Select
        End Get
    End Property

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Pr As New Lanlerix.Kadry.Logic.Place
        Pr.ZaliczkiNaWyplateInitGrid(DsGridList)

        With XPanelFiltr
            .CaptionText = "Widok: Pracownik w roku"
            .Commands.Add("Pracownik w roku", "0", 0, True, True)
            .Commands.Add("Grupa w miesiącu", "1", 0, True, True)
        End With

        ' Keeps the mode panel fixed at index 1 and stops the user from changing it.
        Me.XPanelTryb.CurrentIndex = 1
        Me.XPanelTryb.Enabled = False
    End Sub

End Class
