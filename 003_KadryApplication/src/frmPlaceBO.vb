' Lets the user collect payroll components into the lstWybrane list, picked by hand from
' SkladnikiWybor1 or filled from one of two preset sets, and then asks for an opening-balance
' amount for each one and saves it. Execute copies the employee, year, month and period from fMain
' into fields and shows them in lblKryteria. WprowadzBO later reads the employee and period
' fields, so Execute has to run before amounts are entered. Load hides the inherited grid and
' panels and registers the command names that XPanelCommand2_CommandClick dispatches on.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Controls.Managers
Imports Lanlerix.Controls
Imports Lanlerix.Kadry
Imports Lanlerix.Common
Public Class frmPlaceBO

    Inherits KadryApplication.Controls.BaseFormFiltr

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        DsGridList.Background2Color = False
        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Refreshes the stored context from fMain on every call, whatever ProcedureName is. Only
    ''' "show" changes another field: it clears _NoRefresh.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        _pracID = fMain.PracownicyWybor1.CurrentID
        _Rok = fMain.DateTimePicker1.Value.Year
        _Mies = fMain.DateTimePicker1.Value.Month
        _okresID = fMain.CurrentOkres.ID
        Select Case ProcedureName
            Case "show"
                _NoRefresh = False
            Case "refresh"
        End Select
        lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.CurrentPracName & " w " & _Rok & "/" & _Mies & ", " & fMain.CurrentOkres.Nazwa
    End Sub
    ''' <summary>
    ''' Returns False for every Operation.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Dim s As Boolean = False


            Return s
        End Get

    End Property

#Region " Helper "
    ''' <summary>
    ''' Starts True, and only Execute("show") sets it to False.
    ''' </summary>
    Private _NoRefresh As Boolean = True
    ''' <summary>
    ''' Stays 0 until Execute runs. WprowadzBO saves amounts against this employee and _okresID.
    ''' </summary>
    Private _pracID As Long
    Private _Rok As Integer
    Private _Mies As Integer
    Private _okresID As Long


#End Region

    Private Sub frmPlaceAnaliza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillSkladniki()
        DsGridList.Visible = False
        XPanelFiltr.Visible = False

        XPanelTryb.Visible = False
        With XPanelCommand2
            ' These command names must match the Select Case in XPanelCommand2_CommandClick, or a
            ' click does nothing.
            .Commands.Add("Wybierz standard 1", "stand.1", 0, True, True)
            .Commands.Add("Wybierz standard 2", "stand.2", 0, True, True)
            .Commands.Add()
            .Commands.Add("Wyczyść wybór", "clear", 0, True, True)
            .Commands.Add()
            .Commands.Add("Wprowadź kwoty BO", "add", 0, True, True)

        End With
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)

        If Me.DesignMode Then Exit Sub
        Try
            Me.SuspendLayout()

            ' Keeps 8 pixels on each side and 4 at the bottom. For example, a client area of
            ' 800x600 gives 784x564. Any exception is swallowed, and the Finally block still runs
            ' ResumeLayout.
            TabControl1.Location = New Point(8, 32)
            TabControl1.Size = New Size(Me.ClientSize.Width - 2 * TabControl1.Left, Me.ClientSize.Height - TabControl1.Top - 4)
        Catch : Finally
            Me.ResumeLayout()
        End Try
    End Sub

#Region " Elementy formatki "

    ''' <summary>
    ''' This handler has no Nothing check, unlike btnAdd_Click. Adding to Items throws while the
    ''' ListBox has a DataSource, which is the case the message reports.
    ''' </summary>
    Private Sub lstDblClick(ByVal Sender As Object, ByVal ID As Long) Handles SkladnikiWybor1.SklDblClick
        Try
            lstWybrane.Items.Add(SkladnikiWybor1.SelectedItem)
        Catch
            MsgBox("Nie można modyfikować wczytanej listy", MsgBoxStyle.Information, "Analiza płac")
        End Try
    End Sub
    Private Sub lstPracDblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWybrane.DoubleClick
        Try
            lstWybrane.Items.Remove(lstWybrane.SelectedItem)
        Catch : showerr()
        End Try
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Returns quietly when nothing is selected. Because of this check, the preset routines can
        ' call this method and skip ids that left no selection.
        If SkladnikiWybor1.SelectedItem Is Nothing Then Exit Sub
        Try
            lstWybrane.Items.Add(SkladnikiWybor1.SelectedItem)
        Catch : showerr()
        End Try
    End Sub

    Private Sub showerr()
        MsgBox("Nie można modyfikować wczytanej listy", MsgBoxStyle.Information, "Analiza płac")
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If lstWybrane.SelectedItem Is Nothing Then Exit Sub
        Try
            lstWybrane.Items.Remove(lstWybrane.SelectedItem)
        Catch : showerr()
        End Try
    End Sub
    ''' <summary>
    ''' Re-reads the context through Execute. No Handles clause is shown, so it runs only if it is
    ''' wired elsewhere.
    ''' </summary>
    Private Sub cmbOkres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Execute("refresh")
    End Sub

    Private Sub XPanelCommand2_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand2.CommandClick
        Select Case ExecuteName
            Case "add"
                WprowadzBO()
            Case "clear"
                Clear()
            Case "stand.1"
                WybierzStandard1()
            Case "stand.2"
                WybierzStandard2()
        End Select
    End Sub
    Private Sub Clear()
        ' The DataSource must be detached before Items.Clear, because a bound ListBox rejects
        ' changes to Items. Display and value members are set again afterwards, so items added
        ' later still show "name" and store "id".
        lstWybrane.DataSource = Nothing
        lstWybrane.DisplayMember = "name"
        lstWybrane.ValueMember = "id"
        lstWybrane.Items.Clear()
    End Sub

    Private Sub WybierzStandard1()

        ' Hiding the picker while it jumps between groups and ids keeps that cycling off screen.
        ' Each btnAdd_Click(Nothing, Nothing) appends whatever is selected after the refresh.
        ' Items already in the list are added again, and WprowadzBO removes those duplicates.
        SkladnikiWybor1.Visible = False
        ' The group has to be set before each refresh, and ids that follow without a new group use
        ' the last group set: each id is picked in the group the seed holds it in (5 employee ZUS,
        ' 6 tax, 8 payout).
        SkladnikiWybor1.CurrentGroupID = 6
        SkladnikiWybor1.Execute("refresh.new", 22)
        btnAdd_Click(Nothing, Nothing)
        SkladnikiWybor1.Execute("refresh.new", 35)
        btnAdd_Click(Nothing, Nothing)
        SkladnikiWybor1.Execute("refresh.new", 29)
        btnAdd_Click(Nothing, Nothing)
        SkladnikiWybor1.CurrentGroupID = 5
        SkladnikiWybor1.Execute("refresh.new", 34)
        btnAdd_Click(Nothing, Nothing)

        SkladnikiWybor1.CurrentGroupID = 6
        SkladnikiWybor1.Execute("refresh.new", 71)
        btnAdd_Click(Nothing, Nothing)
        SkladnikiWybor1.CurrentGroupID = 8
        SkladnikiWybor1.Execute("refresh.new", 155)
        btnAdd_Click(Nothing, Nothing)

        SkladnikiWybor1.Visible = True
    End Sub
    Private Sub WybierzStandard2()
        ' Works the same way as WybierzStandard1, with its own groups and seven ids.
        SkladnikiWybor1.Visible = False
        SkladnikiWybor1.CurrentGroupID = 1
        SkladnikiWybor1.Execute("refresh.new", 2)
        btnAdd_Click(Nothing, Nothing)
        SkladnikiWybor1.Execute("refresh.new", 4)
        btnAdd_Click(Nothing, Nothing)
        SkladnikiWybor1.Execute("refresh.new", 6)
        btnAdd_Click(Nothing, Nothing)
        SkladnikiWybor1.CurrentGroupID = 5
        SkladnikiWybor1.Execute("refresh.new", 8)
        btnAdd_Click(Nothing, Nothing)

        SkladnikiWybor1.Execute("refresh.new", 25)
        btnAdd_Click(Nothing, Nothing)
        SkladnikiWybor1.CurrentGroupID = 6
        SkladnikiWybor1.Execute("refresh.new", 26)
        btnAdd_Click(Nothing, Nothing)
        SkladnikiWybor1.Execute("refresh.new", 27)
        btnAdd_Click(Nothing, Nothing)

        SkladnikiWybor1.Visible = True
    End Sub
    Private Sub WprowadzBO()
        Dim tlst As Collection
        Dim i As Integer
        Dim l As New ExtendedList(lstWybrane)
        ' The values come back in a 1-based VB Collection. The wrapper is disposed as soon as the
        ' values are copied out.
        tlst = l.GetValuesColection
        l.Dispose()
        If tlst.Count = 0 Then
            MsgBox("Nie wybrano składników do BO", MsgBoxStyle.Critical)
            Return
        End If

        Dim retry As Boolean
        ' The inner For bounds are fixed when the loops start, so after a Remove the scan must
        ' stop and start again from the top. For example, {22,35,22,29} loses its second 22 and
        ' becomes {22,35,29}. The next pass finds no match, so retry stays True and the loop ends.
        ' The first occurrence of each value is kept.
        Do
            retry = True

            'usuwanie duplikatow
            For i = 1 To tlst.Count
                Dim sw As Long = tlst(i)
                For j As Integer = i + 1 To tlst.Count
                    If sw = tlst(j) Then
                        tlst.Remove(j)
                        retry = False
                        Exit For
                    End If
                Next
                If Not retry Then Exit For
            Next
        Loop Until retry

        Dim plac As New Place
        Dim dr As DataRow
        Dim kwota As Decimal
        For i = 1 To tlst.Count
            ' The saved id comes from the row's "id" column. The list value is used only to look
            ' the row up.
            dr = plac.Skladnik(tlst(i))
            ' Reset so each prompt starts at zero rather than at the previous component's amount.
            kwota = 0
            ' Only a True result saves the value. Otherwise this component is skipped and the loop
            ' moves on to the next one.
            If Utility.MyInputBox("Wprowadź wartość dla składnika: " & vbCrLf & vbCrLf & dr.Item("nazwa"), kwota, 0, "Wprowadź wartość") Then
                plac.ZapiszSkladnikPracownika(_pracID, _okresID, CLng(dr.Item("id")), kwota, kwota)
            End If
        Next
        MsgBox("Wprowadzanie zakończone", MsgBoxStyle.Information, "Bilans otwarcia")
    End Sub

    Private Sub FillSkladniki()
        ' The members are set before the picker shows, so items added from it store "id" and
        ' display "name".
        lstWybrane.ValueMember = "id"
        lstWybrane.DisplayMember = "name"
        SkladnikiWybor1.Execute("show")
    End Sub
#End Region

End Class
