' Event handlers for a payroll wizard form. Entering a name box fills it with a standard component
' name that LogicPlace builds from the matching value box. Combo changes enable or disable the
' amount and base fields. A custom key event on certain fields moves the tab control to a fixed
' page. Loading removes two pages. Import reads a template file line by line and passes the lines
' to LogicPlace.SkladnikAddToPrac for the person that fMain reports for PracownicyTyp.
Partial Public Class frmKreatorPlacPrac
    Inherits KadryApplication.Controls.BaseKreator

#Region " Windows Form Designer generated code "

#End Region

    Private Sub dsNadgodzinyNazwa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsNadgodzinyNazwa.Enter
        ' The name is filled only for combo index 1 or 2. Index 1 asks for the Nadgodziny name and
        ' index 2 for the Zastepstwo name, both with -1 as the third argument. Any other index
        ' leaves the typed text untouched.
        Select Case dscbNadgodziny.SelectedIndex
            Case 1
                sender.text = Me.LogicPlace.SkladnikStandardGetNazwa(Lanlerix.Kadry.Logic.Place.enSkladnikiStandardowe.Nadgodziny, dsnadgozinyWartosc.Text, -1)
            Case 2
                sender.text = Me.LogicPlace.SkladnikStandardGetNazwa(Lanlerix.Kadry.Logic.Place.enSkladnikiStandardowe.Zastepstwo, dsnadgozinyWartosc.Text, -1)
        End Select
    End Sub
    Private Sub dstxtPotracenieNazwa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dstxtPotracenieNazwa.Enter
        sender.text = Me.LogicPlace.SkladnikStandardGetNazwa(Lanlerix.Kadry.Logic.Place.enSkladnikiStandardowe.PotraceniaInne, dstxtPotraceniaWartosc.Text, -1)
    End Sub
    Private Sub dsPotraceniaInneNazwa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dsPotraceniaInneNazwa.Enter
        ' Index 1 picks PotraceniaInneUmowaZlecenie. Every other index, including -1 when nothing
        ' is selected, falls through to InneSklakniki.
        If dsPotracenieInne.SelectedIndex = 1 Then
            sender.text = Me.LogicPlace.SkladnikStandardGetNazwa(Lanlerix.Kadry.Logic.Place.enSkladnikiStandardowe.PotraceniaInneUmowaZlecenie, dsPotraceniaInneWartosc.Text, -1)
        Else
            sender.text = Me.LogicPlace.SkladnikStandardGetNazwa(Lanlerix.Kadry.Logic.Place.enSkladnikiStandardowe.InneSklakniki, dsPotraceniaInneWartosc.Text, -1)
        End If
    End Sub
    Private Sub dscbROR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dscbROR.SelectedIndexChanged
        ' The amount box is editable only for index 2 or higher, so 0, 1 or no selection (-1) lock
        ' it. Enabled and EditMode are set together so they never disagree.
        Dim czyAktywne As Boolean = CType(IIf(CType(sender, Windows.Forms.ComboBox).SelectedIndex > 1, True, False), Boolean)
        dsRORKwota.Enabled = czyAktywne
        dsRORKwota.EditMode = czyAktywne
    End Sub
    Private Sub dscbPodstawaTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dscbPodstawaTyp.SelectedIndexChanged
        ' The base value box is disabled only when index 2 is selected. Every other index,
        ' including -1, enables it.
        dstxtPodstawaWartosc.Enabled = CType(IIf(dscbPodstawaTyp.SelectedIndex = 2, False, True), Boolean)
    End Sub

    ''' <summary>
    ''' Each OnProcessCmdKeyMy handler below switches to a fixed page by index. The key argument is
    ''' never checked, so any key this event reports moves the page.
    ''' </summary>
    Private Sub Dsgrupa_id_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.Keys) Handles dstxtDodatekNazwa.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 1
        TabControl1.TabPages(1).Select()
    End Sub
    Private Sub dsCUDZ_KARTACZAS_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.Keys) Handles dsKwotaOdliczeniaOdPodatku.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 2
        TabControl1.TabPages(2).Select()
    End Sub
    Private Sub ds3_Leave(ByVal sender As Object, ByVal e As System.Windows.Forms.Keys) Handles dstxtPremiaNazwa.OnProcessCmdKeyMy
        ' Indexes refer to the tab collection after the load handler has removed two pages. Index
        ' 3 here is therefore the page that was originally fifth, index 5.
        TabControl1.SelectedIndex = 3
        TabControl1.TabPages(3).Select()
    End Sub
    Private Sub ds4_Leave(ByVal sender As Object, ByVal e As System.Windows.Forms.Keys) Handles dsCBZasilekWychowawczy.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 4
        TabControl1.TabPages(4).Select()
    End Sub
    Private Sub ds5_Leave(ByVal sender As Object, ByVal e As System.Windows.Forms.Keys) Handles dscbUrodzenieDziecka.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 5
        TabControl1.TabPages(5).Select()
    End Sub
    Private Sub ds6_Leave(ByVal sender As Object, ByVal e As System.Windows.Forms.Keys) Handles dsPotraceniaInneNazwa.OnProcessCmdKeyMy
        TabControl1.SelectedIndex = 6
        TabControl1.TabPages(6).Select()
    End Sub
    ''' <summary>
    ''' This handler has an empty body, so the event from dsMacierzynskiDodatkowy changes no page.
    ''' </summary>
    Private Sub ds7_Leave(ByVal sender As Object, ByVal e As System.Windows.Forms.Keys) Handles dsMacierzynskiDodatkowy.OnProcessCmdKeyMy

    End Sub
    Private Sub frmKreatorPlacPrac_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The second RemoveAt(3) sees the former page 4 shifted down to index 3. The two calls
        ' therefore drop the original pages 3 and 4.
        TabControl1.TabPages.RemoveAt(3)
        TabControl1.TabPages.RemoveAt(3)
    End Sub
    Private Sub Import()
        Dim FileName As String
        With OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = Extension
            .Filter = "Pliki szablonów definicji płac|*.SPL"
            .FilterIndex = 0
            .Title = "Podaj nazwę i lokalizację pliku"
            ' A cancelled dialog stops the import. An empty FileName is also stopped by the
            ' empty-name test below.
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub ' okno dialogowe
            FileName = .FileName
        End With
        If FileName = "" Then Exit Sub
        ListaPlacDefLoad(FileName)
    End Sub
    Public Sub ListaPlacDefLoad(ByVal FilePath As String)
        Dim oStreamReader As System.IO.StreamReader
        ' The reader is opened before any check, so a path that cannot be opened raises an
        ' exception out of this method.
        oStreamReader = New System.IO.StreamReader(FilePath)
        Dim dt As New DataTable("test")
        Dim dr As DataRow
        Dim coll As Collection
        dt.Columns.Add("id", GetType(Long))
        dt.Columns.Add("name", GetType(String))
        dt.Columns.Add("typ", GetType(String))
        Dim logic1 As New Lanlerix.Kadry.Logic.Place
        coll = New Collection
        ' Peek returns -1 only at end of stream. Every line, including blank ones, becomes one
        ' collection item in file order.
        While oStreamReader.Peek > -1
            dr = dt.NewRow
            Dim str1 As String = oStreamReader.ReadLine
            coll.Add(str1)
        End While
        oStreamReader.Close()
        ' Components are added only when the file had at least one line. The person ID comes from
        ' fMain, DefPlacNum from this form, and the two last arguments are zero.
        Dim osobaid As Long = fMain.OsobyGetID(PracownicyTyp)
        If coll.Count > 0 Then Me.LogicPlace.SkladnikAddToPrac(PracownicyTyp, osobaid, coll, DefPlacNum, 0, 0)
    End Sub
End Class
