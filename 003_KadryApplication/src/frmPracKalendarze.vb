' Shows employees' work calendars in two modes: a grid of employees in the current group, filtered
' by view, and a detail view for one employee with calendar and hours controls. Execute reads the
' current employee from fMain's picker on "show" or "refresh" and passes its ID to Manager's Show
' command. In list mode it also refills the grid. Double-clicking a row switches to detail mode
' and refreshes through the same path. Load must bind Manager and the grid before Execute runs.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Kadry.Logic.Raporty
Imports KadryApplication.Controls
Imports Lanlerix.Controls
Imports Lanlerix.Controls.Stale
Imports Lanlerix

Public Class frmPracKalendarze
    Inherits BaseFormFiltr

    Dim KadryLogic As New Kadry
    Dim _PracID As Long

    Protected Overrides Property ViewMode() As BaseFormList.enViewMode
        Get
            Return MyBase.ViewMode
        End Get
        Set(ByVal Value As BaseFormList.enViewMode)
            MyBase.ViewMode = Value
            ' Each detail-only control and its label is shown only in Detail mode and hidden in
            ' List mode.
            Me.dscmbKalendarz.Visible = IIf(ViewMode = enViewMode.Detail, True, False)
            Me.dsGodzinnbr.Visible = IIf(ViewMode = enViewMode.Detail, True, False)
            Me.Label1.Visible = IIf(ViewMode = enViewMode.Detail, True, False)
            Me.Label2.Visible = IIf(ViewMode = enViewMode.Detail, True, False)
        End Set
    End Property

    ''' <summary>
    ''' Edit is the only operation allowed; every other operation returns False.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Allow) As Boolean
        Get
            Select Case Operation
                Case Allow.Edit
                    Return True

                Case Else
                    Return False
            End Select
        End Get
    End Property

    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)

        ' The base call always gets False, whatever State the caller passed in.
        MyBase.Manager_ParentRefresh(False)


    End Sub

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)

        Select Case ProcedureName
            Case "show", "refresh"
                ' The ID is read fresh on every call, so a change in the picker takes effect on
                ' the next refresh.
                _PracID = fMain.PracownicyWybor1.CurrentID

                Select Case ViewMode
                    Case enViewMode.Detail
                        With Manager
                            .ParameterCollection("@id").Value = _PracID
                            .CommandClick(CommandType.Show, "", False)
                        End With
                        lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.CurrentPracName
                    Case enViewMode.List
                        ' "Edytuj dane" from the list, with no row chosen, edits the current employee's record.
                        Manager.ParameterCollection("@id").Value = _PracID
                        Manager.CommandClick(CommandType.Show, "", False)
                        ' The filter index follows the order of the commands added in Load: 0 for
                        ' all employees, 1 for those with no calendar set.
                        DsGridList.Fill(KadryLogic.KalendarzePracDataForGrid(fMain.PracownicyWybor1.CurrentGroupID, Me.XPanelFiltr.CurrentIndex))
                        lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.CmbDzialy.Text
                End Select
        End Select

    End Sub

    Protected Overrides Sub DsGridItemDblCLick(ByVal Item As Lanlerix.Controls.dsGrid.dsGridItem)

        Me.ViewMode = enViewMode.Detail
        ' Execute reads the employee from the picker, so the row key must be stored there before
        ' the refresh.
        fMain.PracownicyWybor1.CurrentID = Item.Key
        Execute("refresh")

    End Sub

    Private Sub frmPracDane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Manager is set up before AddControls binds this form's controls to it.
        KadryLogic.KalendarzePracFillManager(Manager)
        Manager.AddControls(Me)

        KadryLogic.KalendarzePracInitGrid(DsGridList)

        Dim fkl As New CzasPracy
        dscmbKalendarz.SetData(fkl.KalendarzList(), False)
        'Filtry widok
        With XPanelFiltr
            .CaptionText = "Widok: Wszyscy"
            .Commands.Add("Wszyscy", "0", 0, True, True)
            .Commands.Add("Niezdefiniowany kalendarz", "1", 0, True, True)
        End With

        XPanelTryb.CurrentIndex = 1
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)
        Me.dscmbKalendarz.Refresh()
    End Sub

End Class
