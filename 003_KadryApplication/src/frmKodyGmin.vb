' Lets the user pick a place step by step: voivodeship, then powiat, then gmina, then gmina type.
' Each combo box is filled from the "gminy" table of a Jet database in the application directory,
' and the chosen ids are joined into a code in lblKod. On load, Fill(0) fills the first list. Each
' committed choice then appends its id to the code and calls Fill for the next level. Fill clears
' every lower list, and only the last level enables Button1.
Imports MagicLibrary

Public Class frmKodyGmin
    Inherits System.Windows.Forms.Form
    Public ReadOnly Property Wojewodztwo() As String
        Get
            ' Gives the shown voivodeship name with its "WOJ. " prefix removed.
            Return cmbWojewodztwo.Text.Replace("WOJ. ", "")
        End Get
    End Property
    Public ReadOnly Property Powiat() As String
        Get
            Return cmbPOwiat.Text.Replace("Powiat ", "")
        End Get
    End Property
    Public ReadOnly Property Gmina() As String
        Get
            Return cmbGmina.Text
        End Get
    End Property
    Public ReadOnly Property KodGminy() As String
        Get
            ' The code that the selection handlers build up in lblKod.
            Return lblKod.Text
        End Get
    End Property

#Region " Windows Form Designer generated code "

    'Required for Windows Form Designer support
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DialogResult = DialogResult.OK
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DialogResult = DialogResult.Cancel
    End Sub

#End Region

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWojewodztwo.SelectionChangeCommitted
        ' Picking a voivodeship restarts the code with its id alone.
        lblKod.Text = GetID(0)
        Fill(1)
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPOwiat.SelectionChangeCommitted
        ' Keeps the two characters of the voivodeship id and appends the powiat id, so lblKod must
        ' hold at least two characters or Substring throws. With "14" and powiat "65" the code
        ' becomes "1465".
        lblKod.Text = lblKod.Text.Substring(0, 2) + GetID(1)
        Fill(2)
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGmina.SelectionChangeCommitted
        ' Keeps voivodeship plus powiat (four characters) and appends the gmina id, e.g. "1465"
        ' and "01" give "146501".
        lblKod.Text = lblKod.Text.Substring(0, 4) + GetID(2)
        Fill(3)
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectionChangeCommitted
        ' Keeps six characters and appends the gmina type id, e.g. "146501" and "1" give
        ' "1465011".
        lblKod.Text = lblKod.Text.Substring(0, 6) + GetID(3)
    End Sub

    Private Sub frmKodyGmin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fill(0)
    End Sub
    Private Sub Fill(ByVal Index As Integer)
        ' The file name is appended directly, so CurrentDirectory must end with a path separator.
        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + MyApplication.CurrentDirectory() & "kodygmin.mdb"
        Dim dt As DataTable
        Dim sql As String = ""
        Dim params As String() = New String() {}
        ' Each level is told apart by which columns are null: voivodeship rows have no powiat, and
        ' powiat rows have no gmina. The gmina level drops duplicate name/id pairs with DISTINCT,
        ' and the type level joins nazwa with nazwadodatkowa, or with an empty string when that
        ' column is null.
        Select Case Index
            Case 0
                sql = "SELECT nazwa AS name"
                sql &= ",wojewodztwo as id FROM gminy WHERE"
                sql &= " powiat is null"
            Case 1
                sql = "SELECT nazwa AS name"
                sql &= ",powiat as id FROM gminy WHERE"
                sql &= " wojewodztwo=? and gmina is null and not powiat is null"
                ' OLE DB binds "?" by position, so the array order must match the placeholders in
                ' the WHERE clause.
                params = New String() {GetID(0)}
            Case 2
                sql = "SELECT DISTINCT nazwa AS name"
                sql &= ",gmina as id FROM gminy WHERE"
                sql &= " wojewodztwo=? and powiat=? and not gmina is null"
                params = New String() {GetID(0), GetID(1)}
            Case 3
                sql = "SELECT nazwa + ' ' + IIF(nazwadodatkowa IS NULL,'',nazwadodatkowa) AS name"
                sql &= ",rodzajgminy as id FROM gminy WHERE"
                sql &= " wojewodztwo=? and powiat=? and gmina=?"
                params = New String() {GetID(0), GetID(1), GetID(2)}
        End Select
        dt = GetQuery(connStr, sql, params)
        ' Lists below the refilled one are emptied so no stale lower choice survives.
        Select Case Index
            Case 0
                FillList(cmbWojewodztwo, dt)
                Clear(cmbPOwiat)
                Clear(cmbGmina)
                Clear(ComboBox4)
                Button1.Enabled = False
            Case 1
                FillList(cmbPOwiat, dt)
                Clear(cmbGmina)
                Clear(ComboBox4)
                Button1.Enabled = False
            Case 2
                FillList(cmbGmina, dt)
                Clear(ComboBox4)
                Button1.Enabled = False
            Case 3
                FillList(ComboBox4, dt)
                Button1.Enabled = True
        End Select
    End Sub
    Private Sub FillList(ByVal Control As ComboBox, ByVal Dt As DataTable)
        ' Clear resets DisplayMember and ValueMember before the new DataSource binds.
        ' SelectedIndex -1 leaves nothing chosen, so the user must commit a choice to load the
        ' next level.
        Clear(Control)
        With Control
            .DataSource = Dt
            .SelectedIndex = -1
        End With
    End Sub
    Private Sub Clear(ByVal Control As ComboBox)
        With Control
            .DataSource = Nothing
            ' Items can only be cleared once DataSource is Nothing.
            .Items.Clear()
            .ValueMember = "id"
            .DisplayMember = "name"
        End With
    End Sub
    Private Function GetID(ByVal Index As Integer) As String
        Dim cb As New ComboBox
        ' Any other index leaves cb as a fresh ComboBox that has no selection.
        Select Case Index
            Case 0 : cb = cmbWojewodztwo
            Case 1 : cb = cmbPOwiat
            Case 2 : cb = cmbGmina
            Case 3 : cb = ComboBox4
        End Select
        Return CStr(cb.SelectedValue)
    End Function


    Private Function GetQuery(ByVal ConnectionString As String, ByVal Query As String, ByVal ParamArray Parameters() As String) As DataTable
        Dim myAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim myDataTable As DataTable


        myAdapter = New System.Data.OleDb.OleDbDataAdapter(Query, ConnectionString)
        For Each Parameter As String In Parameters
            ' A Nothing id from an unselected list is sent as an empty string.
            myAdapter.SelectCommand.Parameters.AddWithValue("?", If(Parameter, ""))
        Next
        myDataTable = New DataTable
        Try


            With myAdapter
                .SelectCommand.Connection.Open()

                .Fill(myDataTable)

            End With

        Catch ex As Exception
            ' On failure the user sees the error and the SQL, and an empty table is returned, so
            ' the list is left empty.
            MsgBox(ex.Message + ControlChars.CrLf + ControlChars.CrLf + "Sql source:" + ControlChars.CrLf + Query, MsgBoxStyle.Critical, "OLEDB GetQuery")
        Finally
            myAdapter.SelectCommand.Connection.Close()
            myAdapter.Dispose()
        End Try

        Return myDataTable

    End Function

End Class
