' Shows the DniZasilkowe data for one year, taken from the main form's date picker, either as an
' editable record for one employee or as a grid for a whole group. On load, Manager gets its edit
' fields and this form's controls, and the grid is set up. Execute with "show" or "refresh" reads
' the year and then branches on ViewMode. Detail mode loads one record through Manager, creating
' it first if missing. List mode fills the grid. Double-clicking a grid row switches to detail for
' that row's employee and refreshes.
Imports KadryLogic, KadryWydruki, Lanlerix.Controls

Public Class frmDniZasilkowe
    Inherits KadryApplication.Controls.BaseFormFiltr
    Dim CzasPracyLogic As New Lanlerix.Kadry.Logic.CzasPracy
    Private _CurrentYear As Integer

    Public Overloads Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            ' Edit is the only operation answered True; every other value of Operation returns
            ' False.
            Select Case Operation
                Case Stale.Allow.Edit
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property
    Public Overloads Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        ' The base always receives False, whatever State was passed in.
        MyBase.Manager_ParentRefresh(False)
    End Sub
    Public Overloads Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        ' Lower-casing makes the match case-insensitive, so "Refresh" also works; any other
        ' procedure name does nothing.
        Select Case ProcedureName.ToLower
            Case "show", "refresh"
                '===========================================
                _CurrentYear = fMain.DateTimePicker1.Value.Year
                '===========================================
                Select Case ViewMode
                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        With Manager
                            ' Both query parameters are set before the Show command runs, so it
                            ' loads the current employee's record for the chosen year.
                            .ParameterCollection("@prac_id").Value = fMain.PracownicyWybor1.CurrentID
                            .ParameterCollection("@rok").Value = _CurrentYear
                            ' If Show finds no record, one is added for this employee and year,
                            ' and Execute calls itself to load it again.
                            .CommandClick(Stale.CommandType.Show, "", False)
                            ' sprwadzenie czy są dane
                            If Not .IsRecord Then
                                ' dodajemy nowy rekord
                                CzasPracyLogic.DniZasilkoweAdd(fMain.PracownicyWybor1.CurrentID, _CurrentYear)
                                ' odświerzamy
                                Execute("refresh")
                            End If
                        End With
                        '===========================================
                        lblKryteria.Text = "Rok: " & _CurrentYear & " dla: " & fMain.PracownicyWybor1.CurrentPracName
                        '===========================================
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        '===========================================
                        DsGridList.Fill(CzasPracyLogic.DniZasilkoweDataForGrid(_CurrentYear, fMain.PracownicyWybor1.CurrentGroupID))
                        '===========================================
                        DsGridList.BringToFront()
                        XPanelTryb.BringToFront()
                        '===========================================
                        lblKryteria.Text = "Rok: " & _CurrentYear & " dla: " & fMain.PracownicyWybor1.CmbDzialy.Text
                        '===========================================
                End Select
        End Select
    End Sub

    Protected Overrides Sub DsGridItemDblCLick(ByVal Item As Lanlerix.Controls.dsGrid.dsGridItem)
        ' ViewMode is set first so the refresh below takes the Detail branch.
        ViewMode = KadryApplication.Controls.BaseFormList.enViewMode.Detail
        ' CLng requires the row key to be numeric, for example "125" becomes 125.
        fMain.PracownicyWybor1.CurrentID = CLng(Item.Key)
        Execute("refresh")
    End Sub
    Private Sub frmPracDane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '===================================================
        ' definiowanie pól do edycji
        '===================================================
        CzasPracyLogic.DniZasilkoweFillManager(Manager)
        ' Fields are defined on Manager before this form's controls are added to it.
        Manager.AddControls(Me)
        '===================================================
        ' inicjacja gridu
        '===================================================
        CzasPracyLogic.DniZasilkoweInitGrid(DsGridList)
        ' The filter panel stays hidden because year and employee are chosen on the main form.
        XPanelFiltr.Visible = False
        '===================================================
    End Sub

End Class
