' Lists calendar exceptions for the date chosen on the main form, either for its whole year or for
' its month. On "show" or "refresh", Execute reads that date into Data and loads every calendar as
' a lookup. It then fills the detail list or the grid, depending on ViewMode, and updates the
' criteria label. frm_Load must run first: it sets up Manager and the grid, and adds the filter
' commands whose keys become CurrentFiltrKey. The standard button reuses Data, so it depends on a
' prior Execute.
Partial Class frmKalWyjatki

    ''' <summary>
    ''' Holds the date from the last show or refresh; before any Execute it is the Date default, and
    ''' CreateStandard takes its year.
    ''' </summary>
    Dim Data As Date

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)

        Select Case ProcedureName

            Case "show", "refresh"

                Data = fMain.DateTimePicker1.Value

                Dim czas As New Lanlerix.Kadry.Logic.CzasPracy
                Dim tempDT As DataTable

                'kalendarze
                tempDT = czas.KalendarzListWszystkie

                ' The same calendar table feeds the calendar editor and the lookup for grid column
                ' 2, so both show the same calendars.
                dsKAL_ID.SetData(tempDT, True)
                DsGridList.Columns(2).Dictionary = tempDT

                Select Case ViewMode

                    Case KadryApplication.Controls.BaseFormList.enViewMode.Detail
                        ' CurrentFiltrKey is "0" (year) or "1" (month), the keys added in
                        ' frm_Load, so CInt passes 0 or 1 to the logic layer.
                        FillList(czas.KalendarzWyjatkiListShort(Data, CInt(CurrentFiltrKey)), False)
                    Case KadryApplication.Controls.BaseFormList.enViewMode.List
                        DsGridList.Fill(czas.KalendarzWyjatkiDataForGrid(Data, CInt(CurrentFiltrKey)))
                End Select

                'kryteria
                lblKryteria.Text = "Wyjątki dla kalendarza na: "

                ' For example, key "1" with month 3 appends "3 - " plus the year and " r."; any
                ' other key leaves only the prefix.
                Select Case CurrentFiltrKey

                    Case CStr(0)
                        lblKryteria.Text &= Data.Year & " r."
                    Case CStr(1)
                        lblKryteria.Text &= Data.Month & " - " & Data.Year & " r."
                End Select

        End Select

    End Sub



    Public Overrides Sub Manager_ParentRefresh(ByRef State As Boolean)

        If State = False Then
            ' An already true State is passed on unchanged; otherwise unsaved edits in the name or
            ' date editor turn it true.
            If dsNAZWA.Modified Or dsDATA.Modified Then State = True
        End If

        MyBase.Manager_ParentRefresh(State)

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)
        ' Repositions the button 10 pixels right of ListBox1 on each paint, so it follows any
        ' change in the list's size.
        btnStandard.Left = ListBox1.Left + ListBox1.Width + 10

    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim wyj As New Lanlerix.Kadry.Logic.CzasPracy
        ' The logic layer sets up Manager before the form's controls are added to it.
        wyj.KalendarzWyjatkiFillManager(Manager)
        Manager.AddControls(Me)

        wyj.KalendarzWyjatkiInitGrid(DsGridList)

        'Widok
        With XPanelFiltr
            .CaptionText = "Widok: w roku"
            .Commands.Add("w roku", "0", 0, True, True)
            .Commands.Add("w miesiącu", "1", 0, True, True)
        End With

        dsG.SystemGodzinowy = [Global].SystemGodzinowy

    End Sub

    Private Sub btnStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStandard.Click
        ' Returns with nothing created when the operation is not allowed; otherwise the refresh
        ' shows the new entries.
        If OperationAllowed(FormName, False) = False Then Return
        CreateStandard()
        Execute("refresh")
    End Sub

    Private Sub CreateStandard()
        Dim wyj As New Lanlerix.Kadry.Logic.CzasPracy
        ' Passes 0 and the year of Data, as stored by the last Execute.
        wyj.WolneWKalendarzuSet(0, Data.Year)
    End Sub
End Class
