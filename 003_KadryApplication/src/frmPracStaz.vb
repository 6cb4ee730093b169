' A form that shows and calculates staz values for an employee picked in fMain.PracownicyWybor1,
' either as a grid for a group or as a detail view for one person. Execute is the entry point:
' "show" or "refresh" stores the current employee ID in _PracID and loads data according to
' ViewMode. The button handlers then read and write a set of three-field groups (L, M, D suffixes)
' on the detail view. ObliczHZ fills the HZ and b groups, and Oblicz sums those with the F group,
' so Oblicz expects ObliczHZ (or manual entry) to have run first.
Imports Lanlerix.Kadry.Logic

Public Class frmPracStaz
    Inherits KadryApplication.Controls.BaseFormList

    Private KadryLogic As New Kadry
    ''' <summary>
    ''' Written only by Execute on "show" or "refresh". Until then it holds the Int64 default of 0,
    ''' which ObliczHZ and Oblicz would pass to KadryLogic.
    ''' </summary>
    Private _PracID As Int64

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Edit is the only operation reported as allowed. Every other Allow value returns False.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            If Operation = Lanlerix.Controls.Stale.Allow.Edit Then
                Return True
            Else
                Return False
            End If

        End Get
    End Property

    ''' <summary>
    ''' The incoming State is ignored. The base handler always gets False.
    ''' </summary>
    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)
        MyBase.Manager_ParentRefresh(False)
    End Sub

    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                ' The ID is captured before the view-mode branch, so the calculation buttons use
                ' the last shown employee even after the list is displayed.
                _PracID = fMain.PracownicyWybor1.CurrentID
                Select Case ViewMode
                    Case enViewMode.Detail
                        With Manager
                            ' The detail view loads through the Manager's "@id" parameter. The
                            ' List branch instead fills the grid from the selected group ID and
                            ' ignores _PracID.
                            .ParameterCollection("@id").Value = _PracID
                            .CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", False)
                        End With
                        Me.lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.CurrentPracName
                    Case enViewMode.List
                        DsGridList.Fill(KadryLogic.StazDataForGrid(fMain.PracownicyWybor1.CurrentGroupID))
                        Me.lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.CmbDzialy.Text
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Switches to the detail view and writes the clicked row's key back into the employee
    ''' selector. Execute("refresh") then reads that key into _PracID, so the order of these three
    ''' steps matters.
    ''' </summary>
    Protected Overrides Sub DsGridItemDblCLick(ByVal Item As Lanlerix.Controls.dsGrid.dsGridItem)
        Me.ViewMode = enViewMode.Detail
        fMain.PracownicyWybor1.CurrentID = Item.Key
        Execute("refresh")
    End Sub

    ''' <summary>
    ''' Only the three calculation buttons follow edit mode. Their hover handlers change field
    ''' colours whether or not the buttons are visible.
    ''' </summary>
    Protected Overrides Sub ChangeEditMode(ByVal EditMode As Boolean)
        btnClear.Visible = EditMode
        btnOblicz.Visible = EditMode
        btnObliczHZ.Visible = EditMode
    End Sub

    Private Sub frmPracDane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Manager is filled before AddControls binds it to this form's controls. The grid is
        ' brought to front so the list view covers the detail fields.
        KadryLogic.StazFillManager(Manager)
        Manager.AddControls(Me)
        KadryLogic.StazInitGrid(DsGridList)
        Me.DsGridList.BringToFront()
    End Sub

#Region " Staz - buttons "

    Private Sub ObliczHZ()
        ' Reads from KadryLogic rather than from the form. It overwrites both the HZ group and the
        ' b group, which Oblicz later adds to.
        Dim res As Kadry.structStaz = KadryLogic.HistoriaZatrudnieniaObliczStaz(_PracID)

        dsStazHZ_L.Value = res.NieFirmaLat
        dsStazHZ_M.Value = res.NieFirmaMiesiecy
        dsStazHZ_D.Value = res.NieFirmaDni

        dsSTAZ_bL.Value = res.BranzowyLat
        dsSTAZ_bM.Value = res.BranzowyMiesiecy
        dsSTAZ_bD.Value = res.BranzowyDni
    End Sub

    Private Sub Oblicz()
        Dim lat, mies, dni As Integer

        ' The True argument and the date from fMain.DateTimePicker1 go to StazOblicz first. A
        ' fresh cPracownik is then built, and its Staz is read for the F fields.
        Call KadryLogic.StazOblicz(_PracID, fMain.DateTimePicker1.Value.Date, True)

        Dim pr As New Kadry.cPracownik(_PracID)
        With pr.Staz

            dsSTAZ_FL.Value = .FirmaLat
            dsSTAZ_FM.Value = .FirmaMiesiecy
            dsSTAZ_FD.Value = .FirmaDni

            '-- ogolny
            dni = dsStazHZ_D.Value + dsSTAZ_FD.Value
            mies = dsStazHZ_M.Value + dsSTAZ_FM.Value
            lat = dsStazHZ_L.Value + dsSTAZ_FL.Value

            KadryLogic.KorektaSumLatMiesDni(lat, mies, dni)

            dsSTAZ_L.Value = lat
            dsSTAZ_M.Value = mies
            dsSTAZ_D.Value = dni

            '-- branżowy
            dni = dsSTAZ_bD.Value + dsSTAZ_FD.Value
            mies = dsSTAZ_bM.Value + dsSTAZ_FM.Value
            lat = dsSTAZ_bL.Value + dsSTAZ_FL.Value

            KadryLogic.KorektaSumLatMiesDni(lat, mies, dni)

            dsSTAZ_brL.Value = lat
            dsSTAZ_brM.Value = mies
            dsSTAZ_brD.Value = dni
        End With
    End Sub

    ''' <summary>
    ''' Sets all fifteen calculation fields to 0, the same set that btnClear highlights on hover.
    ''' </summary>
    Private Sub Zeruj()
        dsStazHZ_L.Value = 0
        dsStazHZ_M.Value = 0
        dsStazHZ_D.Value = 0

        dsSTAZ_L.Value = 0
        dsSTAZ_M.Value = 0
        dsSTAZ_D.Value = 0
        dsSTAZ_FL.Value = 0
        dsSTAZ_FM.Value = 0
        dsSTAZ_FD.Value = 0
        dsSTAZ_bL.Value = 0
        dsSTAZ_bM.Value = 0
        dsSTAZ_bD.Value = 0
        dsSTAZ_brL.Value = 0
        dsSTAZ_brM.Value = 0
        dsSTAZ_brD.Value = 0
    End Sub


    Private Sub btnObliczHZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObliczHZ.Click
        ObliczHZ()
    End Sub

    Private Sub btnOblicz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOblicz.Click
        Call Oblicz()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Call Zeruj()
    End Sub

    ''' <summary>
    ''' Highlights the six fields that ObliczHZ writes, and MouseLeave clears them. The btnOblicz
    ''' and btnClear pairs do the same for their own target fields.
    ''' </summary>
    Private Sub btnObliczHZ_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnObliczHZ.MouseEnter
        MarkField(dsStazHZ_D, True)
        MarkField(dsStazHZ_L, True)
        MarkField(dsStazHZ_M, True)
        MarkField(dsSTAZ_bD, True)
        MarkField(dsSTAZ_bL, True)
        MarkField(dsSTAZ_bM, True)
    End Sub
    Private Sub btnObliczHZ_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnObliczHZ.MouseLeave
        MarkField(dsStazHZ_D, False)
        MarkField(dsStazHZ_L, False)
        MarkField(dsStazHZ_M, False)
        MarkField(dsSTAZ_bD, False)
        MarkField(dsSTAZ_bL, False)
        MarkField(dsSTAZ_bM, False)
    End Sub
    Private Sub btnOblicz_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOblicz.MouseEnter
        MarkField(dsSTAZ_L, True)
        MarkField(dsSTAZ_M, True)
        MarkField(dsSTAZ_D, True)
        MarkField(dsSTAZ_FL, True)
        MarkField(dsSTAZ_FM, True)
        MarkField(dsSTAZ_FD, True)
        MarkField(dsSTAZ_brL, True)
        MarkField(dsSTAZ_brM, True)
        MarkField(dsSTAZ_brD, True)
    End Sub
    Private Sub btnOblicz_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOblicz.MouseLeave
        MarkField(dsSTAZ_L, False)
        MarkField(dsSTAZ_M, False)
        MarkField(dsSTAZ_D, False)
        MarkField(dsSTAZ_FL, False)
        MarkField(dsSTAZ_FM, False)
        MarkField(dsSTAZ_FD, False)
        MarkField(dsSTAZ_brL, False)
        MarkField(dsSTAZ_brM, False)
        MarkField(dsSTAZ_brD, False)
    End Sub
    Private Sub btnClear_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.MouseEnter
        MarkField(dsStazHZ_D, True)
        MarkField(dsStazHZ_L, True)
        MarkField(dsStazHZ_M, True)
        MarkField(dsSTAZ_L, True)
        MarkField(dsSTAZ_M, True)
        MarkField(dsSTAZ_D, True)
        MarkField(dsSTAZ_FL, True)
        MarkField(dsSTAZ_FM, True)
        MarkField(dsSTAZ_FD, True)
        MarkField(dsSTAZ_bL, True)
        MarkField(dsSTAZ_bM, True)
        MarkField(dsSTAZ_bD, True)
        MarkField(dsSTAZ_brL, True)
        MarkField(dsSTAZ_brM, True)
        MarkField(dsSTAZ_brD, True)
    End Sub
    Private Sub btnClear_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.MouseLeave
        MarkField(dsStazHZ_D, False)
        MarkField(dsStazHZ_L, False)
        MarkField(dsStazHZ_M, False)
        MarkField(dsSTAZ_L, False)
        MarkField(dsSTAZ_M, False)
        MarkField(dsSTAZ_D, False)
        MarkField(dsSTAZ_FL, False)
        MarkField(dsSTAZ_FM, False)
        MarkField(dsSTAZ_FD, False)
        MarkField(dsSTAZ_bL, False)
        MarkField(dsSTAZ_bM, False)
        MarkField(dsSTAZ_bD, False)
        MarkField(dsSTAZ_brL, False)
        MarkField(dsSTAZ_brM, False)
        MarkField(dsSTAZ_brD, False)
    End Sub
    ''' <summary>
    ''' IIf returns Object, which is converted back to Color. Clearing always sets White, so any
    ''' other prior background colour is not restored.
    ''' </summary>
    Private Sub MarkField(ByVal Field As Lanlerix.Controls.dsTextBox, ByVal State As Boolean)
        Dim bg As Color

        bg = IIf(State, Color.Lavender, Color.White)
        Field.BackColor = bg
    End Sub

#End Region


End Class
