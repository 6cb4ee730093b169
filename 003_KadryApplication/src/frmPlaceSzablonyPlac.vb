' Lets the user build a list of pay components in lstWybrane from the SkladnikiWybor1 picker, then
' save it to a .SPL text file or load it back. Items are added with the button or a double-click
' on the picker, and removed with the button or a double-click on the list. The commands on
' XPanelCommand2 route to Export, Import and Clear. A loaded list is bound to a table, so adds are
' refused until Clear unbinds it.
Imports System.Data
Imports Lanlerix.Kadry.Logic

Public Class frmPlaceSzablonyPlac
    Inherits Controls.BaseFormFiltr
    ''' <summary>
    ''' Default extension for both file dialogs; the filters spell out *.SPL separately, so a change
    ''' must touch both.
    ''' </summary>
    Const Extension As String = "SPL"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        DsGridList.Background2Color = False

    End Sub

    ''' <summary>
    ''' Returns False whatever operation the base form asks about.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Return False
        End Get
    End Property
    Private Sub frmPlaceAnaliza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblKryteria.Text = "Definiowanie i przegląd szablonów płac"

        FillSkladniki()

        ' The base form's grid, filter and mode panels are hidden; this form uses the tab control
        ' and its lists instead.
        DsGridList.Visible = False
        XPanelFiltr.Visible = False
        XPanelTryb.Visible = False

        With XPanelCommand2
            ' The second argument is the name CommandClick receives.
            .Commands.Add("Zapisz szablon", "export", 0, True, True)
            .Commands.Add("Wczytaj szablon", "import", 0, True, True)
            .Commands.Add()
            .Commands.Add("Wyczyść listę", "clear", 0, True, True)
        End With

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        If Me.DesignMode = True Then Exit Sub
        Try
            Me.SuspendLayout()
            TabControl1.Location = New Point(8, 32)
            ' Fills the client area below a 32-pixel strip, with 8-pixel side margins and a
            ' 4-pixel bottom gap; an 800x600 client gives 784x564 tabs.
            TabControl1.Size = New Size(Me.ClientSize.Width - 2 * TabControl1.Left, Me.ClientSize.Height - TabControl1.Top - 4)
        Catch : Finally
            Me.ResumeLayout()
        End Try
    End Sub

    Private Sub lstDblClick(ByVal Sender As Object, ByVal ID As Long) Handles SkladnikiWybor1.SklDblClick
        ' A loaded (bound) list is refused before the add: Mono's Items.Add would keep the item.
        If lstWybrane.DataSource IsNot Nothing Then showerr() : Exit Sub
        Try
            lstWybrane.Items.Add(SkladnikiWybor1.SelectedItem)
        Catch : MsgBox("Nie można modyfikować wczytanej listy", MsgBoxStyle.Information, "Analiza płac")
        End Try
    End Sub
    Private Sub lstPracDblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWybrane.DoubleClick
        Try
            ' Items.Remove throws on a bound list, and the catch reports that as a loaded list.
            lstWybrane.Items.Remove(lstWybrane.SelectedItem)
        Catch : showerr()
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If SkladnikiWybor1.SelectedItem Is Nothing Then Exit Sub
        If lstWybrane.DataSource IsNot Nothing Then showerr() : Exit Sub
        Try : lstWybrane.Items.Add(SkladnikiWybor1.SelectedItem)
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

    Private Sub XPanelCommand2_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand2.CommandClick
        ' Names other than these three do nothing, and Cancel is left as it came.
        Select Case ExecuteName
            Case "import" : Import()
            Case "export" : Export()
            Case "clear" : Clear()
        End Select
    End Sub

    Private Sub Export()
        ' An empty list gets a beep, so no empty file is written.
        If lstWybrane.Items.Count = 0 Then Beep() : Exit Sub

        Dim wyn As String
        With SaveFileDialog1
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = Extension
            .Filter = "Pliki szablonów definicji płac|*.SPL"
            .FilterIndex = 0 'pierwszy
            .Title = "Podaj nazwę i lokalizację pliku"
            .FileName = "Szablon płacy 1"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then wyn = .FileName Else wyn = ""
        End With
        ' An empty path means the dialog was cancelled.
        If wyn = "" Then Exit Sub
        ListaPlacDefSave(wyn)
    End Sub
    Private Sub Import()
        Dim wyn As String
        With OpenFileDialog1
            ' Only an existing file can be picked.
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = Extension
            .Filter = "Pliki szablonów definicji płac|*.SPL"
            .FilterIndex = 0 'pierwszy
            .Title = "Podaj nazwę i lokalizację pliku"
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then wyn = .FileName Else wyn = ""
        End With
        If wyn = "" Then Exit Sub
        ListaPlacDefLoad(wyn)
    End Sub

    Public Sub ListaPlacDefSave(ByVal FilePath As String)
        ' False overwrites an existing file instead of appending to it.
        Dim sw As New IO.StreamWriter(FilePath, False)
        For i As Integer = 0 To lstWybrane.Items.Count - 1
            ' Each item must be a DataRowView, and column 0 is taken as the id; id 12 of typ TJ
            ' becomes TJ12, and id 7 becomes 7.
            Dim r As DataRowView = lstWybrane.Items.Item(i)
            ' Rows whose own typ is "TJ" are written with a "TJ" prefix and all others (also rows
            ' of a table with no typ column) as a bare id, one per line, which is the format
            ' ListaPlacDefLoad reads back.
            If r.DataView.Table.Columns.Contains("typ") AndAlso r.Item("typ") = "TJ" Then
                sw.WriteLine("TJ" & r.Item(0))
            Else : sw.WriteLine(r.Item(0))
            End If
        Next
        sw.Close()
    End Sub
    Public Sub ListaPlacDefLoad(ByVal FilePath As String)
        Dim sr As New IO.StreamReader(FilePath)
        Dim dt As New Data.DataTable("test")
        dt.Columns.Add("id", GetType(Long))
        dt.Columns.Add("name", GetType(String))
        dt.Columns.Add("typ", GetType(String))
        Dim ls As Lanlerix.Controls.Managers.ExtendedList
        Dim p As New Place()
        ' The list is unbound and emptied before reading (a list loaded before is still bound),
        ' so a load that fails part way leaves it empty.
        Clear()
        Do While sr.Peek > -1
            Dim r As DataRow = dt.NewRow
            Dim line As String = sr.ReadLine

            ' TJ12 gives id 12, a name from TraktyjJakoGetName and typ TJ; 7 gives id 7, a name
            ' from SkladnikName and an empty typ. A line that isn't numeric after the prefix makes
            ' the conversion throw.
            If line.IndexOf("TJ") = 0 Then
                r(0) = line.Substring(2) : r(1) = p.TraktyjJakoGetName(CInt(r(0))) : r(2) = "TJ"
            Else
                r(0) = line : r(1) = p.SkladnikName(CLng(r(0))) : r(2) = ""
            End If
            dt.Rows.Add(r)
        Loop
        sr.Close()
        ' ExtendedList fills lstWybrane from the finished table, after which the add handlers
        ' treat the list as loaded.
        ls = New Lanlerix.Controls.Managers.ExtendedList(lstWybrane)
        ls.FillFromDT(dt)
        ls.Dispose()
    End Sub
    Private Sub Clear()
        ' Unbinding comes first because Items.Clear throws on a bound list. The members are then
        ' set again so that items added later show their name and keep their id.
        lstWybrane.DataSource = Nothing
        lstWybrane.DisplayMember = "name"
        lstWybrane.ValueMember = "id"
        lstWybrane.Items.Clear()
    End Sub

    Private Sub FillSkladniki()
        ' Sets the members the list uses for items taken from the picker, before the picker is
        ' shown.
        lstWybrane.ValueMember = "id"
        lstWybrane.DisplayMember = "name"
        SkladnikiWybor1.Execute("show")
    End Sub
End Class
