' Builds a yearly analysis of pay components for the employee and year picked on the main form, in
' a grid shown on the form's second tab. The user fills lstWybrane with pay components and "treat
' as" categories, and can save or load that selection as an APL text file. Execute records the
' year and, once the form has been shown, refreshes the grid through Fill whenever the result tab
' is active. A list loaded from file is bound to a table and must be cleared before items can be
' added by hand.
Imports Lanlerix.Kadry
Imports lanlerix.Kadry.Logic
Imports Lanlerix.Controls
Imports Lanlerix.Controls.Managers
Imports Lanlerix.Controls.Stale
Imports System.IO


Public Class frmPlaceAnalizaRoczna
    Inherits KadryApplication.Controls.BaseFormFiltr

    ''' <summary>
    ''' Stays True until Execute receives "show", so Fill does nothing during loading, when setting
    ''' cmbOkres in Load already triggers a refresh.
    ''' </summary>
    Private _NoRefresh As Boolean = True
    Private _Rok As Integer

    ''' <summary>
    ''' _Rok is reread from the main form's date picker on every call, so a refresh picks up a
    ''' changed year.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        _Rok = fMain.DateTimePicker1.Value.Year
        Select Case ProcedureName
            Case "show"
                _NoRefresh = False
                If TabControl1.SelectedIndex = 1 Then Fill()
            Case "refresh"
                If TabControl1.SelectedIndex = 1 Then Fill()
        End Select
        lblKryteria.Text = "Dla: " & fMain.PracownicyWybor1.CurrentPracName & " w " & _Rok
    End Sub

    ''' <summary>
    ''' Returns False for every operation passed in.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Allow) As Boolean
        Get
            Return False
        End Get
    End Property

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Background2Color is turned off on the result grid as soon as the designer has built the
        ' controls.
        Me.DsGridList.Background2Color = False

    End Sub

    ''' <summary>
    ''' The grid and the filter and mode panels start hidden, and the grid appears only when the
    ''' second tab is chosen.
    ''' </summary>
    Private Sub frmPlaceAnaliza_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillSkladniki()
        cmbOkres.SelectedIndex = 0
        Me.DsGridList.Visible = False
        Me.XPanelFiltr.Visible = False
        Me.XPanelTryb.Visible = False
        With XPanelCommand2
            ' The second string of each command is the name that XPanelCommand2_CommandClick
            ' dispatches on.
            .Commands.Add("Zapisz listę", "export", 0, True, True)
            .Commands.Add("Wczytaj listę", "import", 0, True, True)
            .Commands.Add()
            .Commands.Add("Wyczyść listę", "clear", 0, True, True)
        End With

        Dim klasa As New Lanlerix.Kadry.Logic.Place

        Dim ext As New ExtendedList(dsTRAKTUJ_JAKO)
        ext.FillFromDT(klasa.TraktujJakoDT)

        ' Preselects the first "treat as" category so btnAdd1 has an item to add.
        dsTRAKTUJ_JAKO.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Keeps the tab control 8 pixels from each side and below a 32-pixel top strip, and lays the
    ''' grid over its page area. With an 800x600 client, the tabs are 784x564 at (8,32), and the
    ''' grid is 777x537 at (10,54).
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        MyBase.OnResize(e)

        If DesignMode Then Exit Sub

        ' Layout errors are swallowed, and ResumeLayout runs in Finally, so layout is always
        ' resumed.
        Try
            Me.SuspendLayout()
            TabControl1.Location = New Point(8, 32)
            TabControl1.Size = New Size(
                Me.ClientSize.Width - 2 * TabControl1.Left, Me.ClientSize.Height - TabControl1.Top - 4)
            DsGridList.Location = New Point(TabControl1.Left + 2, TabControl1.Top + 22)
            DsGridList.Size = New Size(TabControl1.Width - 7, TabControl1.Height - 27)
        Catch
        Finally
            Me.ResumeLayout()
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0
                DsGridList.Visible = False
            Case 1
                ' The grid is filled before it is made visible, so it never shows stale columns.
                Fill()
                DsGridList.Visible = True
        End Select
    End Sub

    Private Sub lstDblClick(ByVal Sender As Object, ByVal ID As Long) Handles SkladnikiWybor1.SklDblClick
        ' A list bound to a data source, as after a load, is refused before the add: Mono's
        ' Items.Add would keep the item. The message is shown instead.
        If lstWybrane.DataSource IsNot Nothing Then showerr() : Exit Sub
        Try
            lstWybrane.Items.Add(SkladnikiWybor1.SelectedItem)
        Catch
            MsgBox("Nie można modyfikować wczytanej listy", MsgBoxStyle.Information, "Analiza płac")
        End Try
    End Sub

    ''' <summary>
    ''' On a list bound after a load, WinForms refuses Items.Remove with an exception, which is
    ''' reported as the read-only message.
    ''' </summary>
    Private Sub lstPracDblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWybrane.DoubleClick
        Try
            lstWybrane.Items.Remove(lstWybrane.SelectedItem)
        Catch
            Me.showerr()
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If SkladnikiWybor1.SelectedItem Is Nothing Then Exit Sub
        ' Refused up front, because a bound list's Items collection cannot be changed.
        If lstWybrane.DataSource IsNot Nothing Then showerr() : Exit Sub
        Try
            lstWybrane.Items.Add(SkladnikiWybor1.SelectedItem)
        Catch
            Me.showerr()
        End Try
    End Sub

    Private Sub btnAdd1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd1.Click
        If dsTRAKTUJ_JAKO.SelectedItem Is Nothing Then Exit Sub
        If lstWybrane.DataSource IsNot Nothing Then showerr() : Exit Sub
        Try
            lstWybrane.Items.Add(dsTRAKTUJ_JAKO.SelectedItem)
        Catch
            Me.showerr()
        End Try
    End Sub

    Private Sub showerr()
        MsgBox("Nie można modyfikować wczytanej listy", MsgBoxStyle.Information, "Analiza płac")
    End Sub

    Private Sub btnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If lstWybrane.SelectedItem Is Nothing Then Exit Sub
        Try
            lstWybrane.Items.Remove(lstWybrane.SelectedItem)
        Catch
            Me.showerr()
        End Try
    End Sub

    Private Sub cmbOkres_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOkres.SelectedIndexChanged
        Me.Execute("refresh")
    End Sub

    Private Sub XPanelCommand2_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand2.CommandClick
        Select Case ExecuteName
            Case "import"
                Me.Import()
            Case "export"
                Me.Export()
            Case "clear"
                Me.Clear()
        End Select
    End Sub

    Const Extension As String = "APL"

    ''' <summary>
    ''' An empty list beeps and writes nothing. A cancelled dialog yields an empty path, which also
    ''' ends the export.
    ''' </summary>
    Private Sub Export()
        If lstWybrane.Items.Count = 0 Then
            Beep()
            Exit Sub
        End If
        Dim FilePath As String
        With Me.SaveFileDialog1
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = Extension
            .Filter = "Pliki definicji list|*.APL"
            .FilterIndex = 0
            .Title = "Podaj nazwę i lokalizację pliku"
            .FileName = "Definicja analizy 1"
            If .ShowDialog() = DialogResult.OK Then
                FilePath = .FileName
            Else
                FilePath = ""
            End If
        End With

        If FilePath = "" Then Exit Sub

        ListaPlacDefSave(FilePath)
    End Sub

    ''' <summary>
    ''' Loading replaces the current selection with the file's contents.
    ''' </summary>
    Private Sub Import()
        Dim FilePath As String
        With Me.OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = Extension
            .Filter = "Pliki definicji list|*.APL"
            .FilterIndex = 0
            .Title = "Podaj nazwę i lokalizację pliku"
            If .ShowDialog() = DialogResult.OK Then
                FilePath = .FileName
            Else
                FilePath = ""
            End If
        End With

        If FilePath = "" Then Exit Sub

        ListaPlacDefLoad(FilePath)
    End Sub

    ''' <summary>
    ''' Every item must be a DataRowView whose first column holds the id, as the rows from both
    ''' pickers and from a loaded table are. The file is overwritten, not appended.
    ''' </summary>
    Sub ListaPlacDefSave(ByVal FilePath As String)
        Dim Writer As New StreamWriter(FilePath, False)

        Dim i As Integer
        For i = 0 To lstWybrane.Items.Count - 1
            With CType(lstWybrane.Items(i), DataRowView)
                ' Only rows whose own typ is "TJ" are written with the "TJ" prefix. The file holds
                ' one id per line, and ListaPlacDefLoad reads that prefix back.
                If .DataView.Table.Columns.Contains("typ") AndAlso .Item("typ") = "TJ" Then

                    ' For example, a category with id 5 is written as "TJ5", and a component with
                    ' id 12 as "12".
                    Writer.WriteLine("TJ" & .Item(0))
                Else
                    Writer.WriteLine(.Item(0))
                End If
            End With
        Next

        Writer.Close()
    End Sub
    Sub ListaPlacDefLoad(ByVal FilePath As String)
        Dim Reader As New StreamReader(FilePath)

        Dim Table As New DataTable("test")
        Table.Columns.Add("id", GetType(Long))
        Table.Columns.Add("name", GetType(String))
        Table.Columns.Add("typ", GetType(String))

        Dim klasa As New Lanlerix.Kadry.Logic.Place

        ' The list is unbound and emptied the way "Wyczyść listę" does it, since a list loaded
        ' before is still bound to its table.
        Clear()
        While Reader.Peek() > -1
            Dim row As DataRow = Table.NewRow
            Dim line As String = Reader.ReadLine()
            ' "TJ5" becomes id 5, named by TraktyjJakoGetName, with typ "TJ". "12" becomes id 12,
            ' named by SkladnikName, with an empty typ. The typ column is what lets a later save
            ' write the prefix back.
            If line.IndexOf("TJ") = 0 Then
                row(0) = line.Substring(2)
                row(1) = klasa.TraktyjJakoGetName(CInt(row(0)))
                row(2) = "TJ"
            Else
                row(0) = line
                row(1) = klasa.SkladnikName(CLng(row(0)))
                row(2) = ""
            End If

            Table.Rows.Add(row)
        End While
        Reader.Close()

        ' After this fill the list is bound to Table, so manual adds are refused until it is
        ' cleared.
        Dim ext As New ExtendedList(Me.lstWybrane)
        ext.FillFromDT(Table)
        ext.Dispose()
    End Sub

    ''' <summary>
    ''' Display and value members are set again after unbinding, so items added later still show
    ''' their name and yield their id.
    ''' </summary>
    Private Sub Clear()
        With lstWybrane
            .DataSource = Nothing
            .DisplayMember = "name"
            .ValueMember = "id"
            lstWybrane.Items.Clear()
        End With
    End Sub

    ''' <summary>
    ''' Sets up the list's members before the component picker is told to show its data.
    ''' </summary>
    Private Sub FillSkladniki()
        lstWybrane.ValueMember = "id"
        lstWybrane.DisplayMember = "name"
        SkladnikiWybor1.Execute("show")
    End Sub

    Private Sub Fill()

        ' Blocked until the form has received "show" in Execute.
        If _NoRefresh Then Exit Sub

        Dim klasa As New Place
        Dim lista As ExtendedList
        Dim co_wybrew As Collection
        lista = New ExtendedList(Me.lstWybrane)
        ' The chosen ids are collected through ExtendedList and passed on as a Collection to the
        ' analysis query.
        co_wybrew = lista.GetValuesColectionSpecial
        lista.Dispose()
        ' The grid is emptied before the empty-selection check, so a refresh with nothing chosen
        ' leaves an empty grid and the message.
        DsGridList.Items.Clear()
        DsGridList.Columns.Clear()

        If co_wybrew.Count = 0 Then
            MsgBox("Nie wybrano składników do raportu", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The query takes the main form's current employee ID, the year from Execute, the period
        ' type chosen in cmbOkres, and the selection.
        Dim tb As DataTable = klasa.SkladnikiAnalizaRoczna(fMain.PracownicyWybor1.CurrentID, _Rok, Okrestyp, co_wybrew)
        Dim i As Integer
        With Me.DsGridList
            .Columns.Clear()
            ' A table of N columns yields N-1 grid headers. The first is "Miesiąc", and each later
            ' header i takes the name of table column i+1. With 4 columns, the headers are
            ' "Miesiąc" and the names of columns 2 and 3.
            For i = 0 To tb.Columns.Count - 2
                Select Case i
                    Case 0
                        .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader("Miesiąc", 50, HorizontalAlignment.Center, ""))
                    Case Else
                        .Columns.Add(New Lanlerix.Controls.dsGrid.ColumnHeader(tb.Columns(i + 1).ColumnName, _
                            100, HorizontalAlignment.Right, "", GetType(Decimal)))
                End Select
            Next
        End With

        Me.DsGridList.Fill(tb)
    End Sub

    ''' <summary>
    ''' Maps the combo positions 0 to 3 onto the monthly, payout, US and ZUS grouping of the
    ''' analysis.
    ''' </summary>
    Private ReadOnly Property Okrestyp() As Place.enSkladnikiWedlugTypu
        Get
            Select Case cmbOkres.SelectedIndex
                Case 0
                    Return Place.enSkladnikiWedlugTypu.miesieczne
                Case 1
                    Return Place.enSkladnikiWedlugTypu.wyplaty
                Case 2
                    Return Place.enSkladnikiWedlugTypu.US
                Case 3
                    Return Place.enSkladnikiWedlugTypu.ZUS
            End Select
        End Get
    End Property


End Class
