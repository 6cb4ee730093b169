' A test form whose handlers load the pracownicy table into a DataSet through a SqlDataAdapter
' built on the Kadry connection string, preselect the first combo box entry on load, report grid
' double-clicks with their indexes, and open a print preview.
Imports Lanlerix.Kadry.Logic.Common
Imports Lanlerix.Kadry.Logic

Public Class test

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim kadryLogic As New Kadry

        Dim SQL As String


        SQL = "SELECT TOP 100 PERCENT wyposazenie.name as Wyposazenie,pracownicy.nazwisko + ' ' + pracownicy.imie1 as Pracownik,pracownicywyposazenie.Ilosc,datawypozyczenia as [Data wypożyczenia],datazwrotu as [Data zwrotu] "
        SQL = SQL + "FROM wyposazenie INNER JOIN (pracownicywyposazenie INNER JOIN pracownicy ON pracownicywyposazenie.prac_id=pracownicy.id) ON wyposazenie.id=pracownicywyposazenie.wyp_id "
        SQL = SQL + "ORDER BY wyposazenie.name"

        SQL = "SELECT * FROM pracownicy"

        ' The adapter makes its own connection from this string. Fill leaves an already open
        ' connection open, so the explicit Close after it is what releases the connection.
        Dim sdtSQL As New System.Data.SqlClient.SqlDataAdapter(SQL, kadryLogic.ConnectionString.ToString)

        Dim dtsPracownicy As New DataSet

        sdtSQL.SelectCommand.Connection.Open()
        ' Rows go into a DataTable named pracownicy, which Fill creates if the DataSet lacks one.
        sdtSQL.Fill(dtsPracownicy, "pracownicy")
        sdtSQL.SelectCommand.Connection.Close()
        sdtSQL.Dispose()
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 needs ComboBox1 to hold at least one item at load time; an empty list throws
        ' ArgumentOutOfRangeException.
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub DsGrid1_ColumnClick(ByVal Index As Integer)

    End Sub

    Private Sub DsGrid1_ItemClick(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer)

    End Sub

    Private Sub DsGrid1_ItemDblClick(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer)
        ' For item 3 in column 1 this shows "Dblclick: Item: 3, Col: 1".
        MsgBox("Dblclick: Item: " & ItemIndex & ", Col: " & ColumnIndex)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Position As New Place
    End Sub

    Private Sub DsGrid1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim test As New Lanlerix.Kadry.Wydruki.testprint

        test.Preview()
    End Sub
End Class
