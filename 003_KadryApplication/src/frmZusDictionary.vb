' Lets the user pick a code from one named section of the Kadrydictionaryzus.xml file, which is
' read with IniFileReader. OpenDictionary loads that section's entries into cols and sets the
' caption from the section. IsValueCorrect only looks a code up in those entries. ShowDictionary
' also fills the grid, preselects the row that matches and shows the form modally. A row click
' copies its code and description into the labels, OK or a double-click sets _OK and closes the
' form, and KodZUS and KodDescription return the label text only while _OK is True.
Imports Lanlerix.Common.Xml
Imports Lanlerix.Controls

Public Class frmZusDictionary

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MyNew()


    End Sub

    Public ZusFileName As String = ""
    Private _OK As Boolean = False
    ''' <summary>
    ''' Holds the current section's entries in file order, so an index from DtFind matches a grid
    ''' row index as long as GridFill adds every entry, in order, to an empty grid.
    ''' </summary>
    Private cols As Collections.Specialized.StringCollection

    Private Sub MyNew()
        ZusFileName = MyApplication.CurrentDirectory() & "Kadrydictionaryzus.xml"
    End Sub

    Public Function IsValueCorrect(ByVal DictionaryName As String, ByVal Value As String) As Boolean

        OpenDictionary(DictionaryName)
        Dim ind As Integer = DtFind(Value)

        ' IIf turns the -1 not-found marker into False, so a match at index 0 still gives True.
        Return CBool(IIf(ind = -1, False, True))

    End Function

    Public Sub ShowDictionary(ByVal DictionaryName As String, ByVal Value As String)

        OpenDictionary(DictionaryName)
        GridFill()
        'z pola wyszukac jego index w DICTIONARY i wstawic do listview
        Dim ind As Integer = DtFind(Value)
        If ind <> -1 Then DsGrid1.SelectedItemIndex = ind
        ShowDialog()

    End Sub

    Public ReadOnly Property KodZUS() As String
        Get
            If _OK = False Then
                Return ""
            Else
                Return lblKod.Text
            End If
        End Get
    End Property

    Public ReadOnly Property KodDescription() As String
        Get
            If _OK = False Then
                Return ""
            Else
                Return lblOpis.Text
            End If
        End Get
    End Property

    Private Sub OpenDictionary(ByVal DictionaryName As String)
        Dim i As New IniFileReader(ZusFileName)
        cols = i.AllItemsInSection(DictionaryName)
        Me.Text = i.GetCustomIniAttribute(DictionaryName, "", "c")
    End Sub

    Private Sub GridFill()
        DsGrid1.NoRefresh = True
        For Each key As String In cols
            ' For example, an entry "01=Opis" splits into {"01","Opis"}, which supplies the Kod
            ' and Opis columns read on click.
            Dim s() As String = key.Split(CType("=", Char()))
            DsGrid1.Items.Add(New dsGrid.dsGridItem(s(0), s, -1))
        Next
        DsGrid1.NoRefresh = False
        DsGrid1.Invalidate()
    End Sub

    Private Function DtFind(ByVal Key As String) As Integer
        For i As Integer = 0 To cols.Count - 1
            ' Only the text before the first '=' is compared, so with duplicate keys the first
            ' entry wins.
            If cols(i).Split(CType("=", Char()))(0) = Key Then
                Return i
            End If
        Next
        Return -1
    End Function

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Pressing OK before any row has been clicked leaves _OK False and keeps the dialog open.
        If lblKod.Text = "" Then
            Beep()
        Else
            _OK = True
            ' DialogResult ends ShowDialog while keeping the labels readable (Hide leaves the main window disabled under Mono).
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        _OK = False
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmZusDictionary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With DsGrid1
            .NoRefresh = True
            DsGrid1.Columns.Add("Kod", 100, HorizontalAlignment.Right, "Dostępne kody")
            DsGrid1.Columns.Add("Opis", 600, HorizontalAlignment.Left, "")
            .NoRefresh = False
        End With
    End Sub

    Private Sub DsGrid1_ItemClick(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer) Handles DsGrid1.ItemClick
        ' lblKod is what KodZUS returns, and it must be non-empty before OK is accepted.
        lblKod.Text = DsGrid1.Items(ItemIndex).Column(0)
        lblOpis.Text = DsGrid1.Items(ItemIndex).Column(1)
    End Sub

    Private Sub DsGrid1_ItemDblClick(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer) Handles DsGrid1.ItemDblClick
        _OK = True
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
