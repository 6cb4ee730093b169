' A maintenance window for the configured SQL Server. It lists the three application databases,
' loads the tables of the chosen one into a checked list, shows the selected table in a grid, and
' exports the checked tables to an XML file. It also runs typed SQL against the database named in
' a second combo, lists the server's databases, attaches or detaches a database, and runs DBCC
' CHECKDB. The server name is read from txtServer on every call, so editing it redirects later
' connections. Grid and export connections use _DbName, which only TablesLoad sets.
Imports Lanlerix.Controls.Stale
Imports Lanlerix.Kadry.Logic

Public Class frmSerwis
    Inherits KadryApplication.Controls.BaseForm

    Private Sub frmSerwis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtServer.Text = Zmienne.DBServerName
        ' Only fills the combos; no tables are loaded until the user commits a choice in
        ' cmbDatabases.
        Me.DbListLoad()
    End Sub

#Region "Properties"
    Private ReadOnly Property ServerName() As String
        Get
            Return txtServer.Text
        End Get
    End Property
#End Region
#Region "Events"
    Private Sub cmbDatabases_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDatabases.SelectionChangeCommitted
        Me.TablesLoad()
        ' Copies the chosen name into cmbDb so typed SQL goes to the same database as the table
        ' list.
        cmbDb.Text = cmbDatabases.Text
    End Sub
    Private Sub cmdZapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZapisz.Click
        Me.Zapisz()
    End Sub
    Private Sub lstTables_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTables.SelectedValueChanged
        ShowTable()
    End Sub
#End Region
#Region "Methods"
    Private Sub DbListLoad()
        cmbDatabases.Items.Clear()
        cmbDatabases.Items.Add(Zmienne.CalritixCommonDatabaseName)
        Me.cmbDatabases.Items.Add(Zmienne.FirmaDatabaseName)
        Me.cmbDatabases.Items.Add(Zmienne.DatabaseName)

        cmbDb.Items.Clear()
        cmbDb.Items.Add(Zmienne.CalritixCommonDatabaseName)
        cmbDb.Items.Add(Zmienne.FirmaDatabaseName)
        cmbDb.Items.Add(Zmienne.DatabaseName)
        ' Index 2 is Zmienne.DatabaseName, the third item added above.
        cmbDb.SelectedIndex = 2
    End Sub
    Private Sub TablesLoad()
        Dim DbName As String = cmbDatabases.SelectedItem
        Dim DBM As New GardaLin.DbManager

        ' Przygotowanie listy tabel
        Dim c As Collection = GardaLin.Common.DatabaseGetTables(ServerName, DbName)

        'Loop through each table in the database and add it to the checked list
        Dim TableName As String
        Dim ShowTable As Boolean
        Dim FirstFlag As Boolean = True

        ' While _IsFilling is set, ShowTable returns at once, so clearing and refilling the list
        ' runs no query.
        _IsFilling = True
        ' Later grid and export connections are built from this name, not from the combo.
        _DbName = DbName
        lstTables.Items.Clear()
        For Each TableName In c
            ShowTable = False
            ' FirstFlag is never cleared, so progver and dbUpdate are hidden wherever they appear.
            ' For example, tables {dbUpdate, Osoby} give a list holding only Osoby.
            If FirstFlag AndAlso TableName = "progver" Then ShowTable = True
            If FirstFlag AndAlso TableName = "dbUpdate" Then ShowTable = True

            If Not ShowTable Then lstTables.Items.Add(TableName)
        Next

        _IsFilling = False

        ' Jeżeli jest przynajmniej jedna tabela, to ustawiamy ją jako aktywną
        If lstTables.Items.Count > 0 Then lstTables.SelectedItem = lstTables.Items(0)
    End Sub
    Private _IsFilling As Boolean = False
    Private _DbName As String
    Private Sub ShowTable()
        If _IsFilling Then Exit Sub

        Dim TableName As String

        TableName = lstTables.SelectedItem

        ' Each selection replaces the grid's source with every row of the selected table.
        DataGrid1.DataSource = Lanlerix.Common.ADONET.GetQuery(Me.GetConnectionString, "SELECT * FROM " & TableName, False, "ADO.NET")
    End Sub
    Private Sub Zapisz()
        With SaveFileDialog1
            .AddExtension = True
            .CheckPathExists = True
            .Filter = "Pliki XML|*.XML"
            .FilterIndex = 0
            .Title = "Podaj nazwę i lokalizację pliku"
            ' Now.Date is today at midnight; its text in the name follows the current culture's
            ' format.
            .FileName = "Serwis_" & Now.Date
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With
        Dim FileName As String = SaveFileDialog1.FileName
        Dim x As Integer
        ' With nothing checked the array is empty (upper bound -1), the loop is skipped, and
        ' TableSave receives an empty list.
        Dim Lista(lstTables.CheckedItems.Count - 1) As String

        For x = 0 To lstTables.CheckedItems.Count - 1
            Lista(x) = lstTables.CheckedItems(x)
        Next

        Dim D As New Lanlerix.Common.DBXML
        D.TableSave(GetConnectionString(), Lista, FileName)
    End Sub
    Private Function GetConnectionString() As String
        ' A nonzero Zmienne.Authorization is passed as True, together with the stored login and
        ' password.
        Return Lanlerix.Common.ADONET.BuildConnection(ServerName, _DbName, (Zmienne.Authorization <> 0), Zmienne.Login, Zmienne.Password)
    End Function
#End Region
#Region "Function/Sub Allow"
    ''' <summary>
    ''' Returns False for every Operation.
    ''' </summary>
    Default Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Allow) As Boolean
        Get
            Return False
        End Get
    End Property
#End Region

#Region "Private Class Elem"
    ''' <summary>
    ''' Key/Value pair whose ToString returns Value, so a list control holding it displays Value.
    ''' </summary>
    Private Class Elem
        Public Key As String
        Public Value As String

        Public Sub New(ByVal newKey As String, ByVal newValue As String)
            Key = newKey
            Value = newValue
        End Sub

        Public Overrides Function ToString() As String
            Return Value
        End Function
    End Class
#End Region

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Unchecking makes the grid editable, because ReadOnly follows Checked; the warning
        ' appears only in that direction.
        If CheckBox1.Checked = False Then MsgBox("Uwaga: wprowadzanie zmian w tym oknie może spowodować błędne działanie programu", MsgBoxStyle.Critical, "UWAGA")
        DataGrid1.ReadOnly = CheckBox1.Checked
    End Sub

    Private Sub btnDetach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetach.Click
        DetachDB()
    End Sub

    Private Sub btnAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttach.Click
        AttachDB()
    End Sub

    Private Sub DetachDB()
        Dim DbName As String = InputBox("Podaj nazwę bazy danych")
        DetachDB(DbName)
    End Sub
    Private Sub AttachDB()
        Dim DbFile As String = InputBox("Podaj ścieżkę dostępu i nazwę pliku")
        ' The file path is asked for first, then the name the database gets on the server.
        Dim DbName As String = InputBox("Podaj nazwę bazy danych")
        AttachDB(DbName, DbFile)
    End Sub

    Private Sub btnSpec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpec.Click
        Spec()
    End Sub

    Private Sub DetachDB(ByVal DbName As String)
        Dim DBM As New GardaLin.DatabaseManager("", False, "", "")
        DBM.DetachDB(DbName, True)
    End Sub

    Private Sub AttachDB(ByVal DbName As String, ByVal DbFile As String)
        Dim DBM As New GardaLin.DatabaseManager("", False, "", "")
        DBM.AttachDB(DbName, DbFile)
    End Sub

    Private Sub Spec()
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ShowDatabases()
    End Sub

    Private Sub ShowDatabases()
        txtWynik.Text = GardaLin.Common.DatabasesList()
    End Sub


    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        ' Uses txtServer and cmbDb.Text directly, so a database name typed into the combo is used
        ' as is.
        Dim ConnString As String = Lanlerix.Common.ADONET.BuildConnection(txtServer.Text, cmbDb.Text, (Zmienne.Authorization <> 0), Zmienne.Login, Zmienne.Password)
        txtWynik.Text = Lanlerix.Common.ADONET.ExecuteQuery(ConnString, txtSql.Text, False)
    End Sub

    Private Sub btnGetQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetQuery.Click
        Dim ConnString As String = Lanlerix.Common.ADONET.BuildConnection(txtServer.Text, cmbDb.Text, (Zmienne.Authorization <> 0), Zmienne.Login, Zmienne.Password)
        Dim Data As DataTable
        Dim Wynik As String = ""
        ' Each row becomes one line, with each value followed by "; ". For example, a row (1, Jan)
        ' gives "1; Jan; " and a line break. An empty result leaves the box empty.
        Data = Lanlerix.Common.ADONET.GetQuery(ConnString, txtSql.Text, False, "ADO.NET")
        If Data.Rows.Count > 0 Then
            For Each row As DataRow In Data.Rows
                For Each Column As DataColumn In Data.Columns
                    Wynik &= row.Item(Column.ColumnName)
                    Wynik &= "; "
                Next
                Wynik &= _
                vbCrLf
            Next
        End If
        txtWynik.Text = Wynik
    End Sub

    Private Sub cmdCheckDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckDB.Click
        TestAndRepairDB(False)
    End Sub

    Private Sub cmdRepairDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRepairDB.Click
        TestAndRepairDB(True)
    End Sub
    ''' <summary>DBCC CHECKDB on the firm's two databases, with autokorekata a repair that loses no data;
    ''' the server's messages (or its errors) for each go to the box of this tab.</summary>
    Private Sub TestAndRepairDB(ByVal autokorekata As Boolean)
        Dim Wynik As String = ""
        ' Only the firm database and Zmienne.DatabaseName are checked; the common database in the
        ' combos is not.
        For Each DbName As String In New String() {Zmienne.FirmaDatabaseName, Zmienne.DatabaseName}
            ' Connects to master and passes the target as a parameter, opening a new connection
            ' for each database.
            Using cn As New SqlClient.SqlConnection(Lanlerix.Common.ADONET.BuildConnection(ServerName, "master", (Zmienne.Authorization <> 0), Zmienne.Login, Zmienne.Password))
                ' DBCC reports its results as informational messages, which arrive through
                ' InfoMessage rather than as exceptions.
                AddHandler cn.InfoMessage, Sub(s As Object, e As SqlClient.SqlInfoMessageEventArgs) Wynik &= Komunikaty(e.Errors)
                ' SQL Server refuses REPAIR_REBUILD unless the database is in single-user mode;
                ' that refusal is caught below and shown with the other messages.
                Dim cmd As New SqlClient.SqlCommand("DBCC CHECKDB (@db" & If(autokorekata, ", REPAIR_REBUILD", "") & ")", cn)
                cmd.Parameters.AddWithValue("@db", DbName)
                Try
                    cn.Open()
                    cmd.ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    Wynik &= Komunikaty(ex.Errors)
                End Try
            End Using
        Next
        ' The text box is written once, after both databases have been processed.
        txtDBCheckOut.Text = Wynik
    End Sub

    ''' <summary>One line per message (under Mono the joined Message repeats them).</summary>
    Private Function Komunikaty(ByVal Errors As SqlClient.SqlErrorCollection) As String
        Dim s As String = ""
        For Each e As SqlClient.SqlError In Errors
            ' Each message ends with its own line break, so the output has one message per line.
            s &= e.Message & vbCrLf
        Next
        Return s
    End Function

End Class
