' Modal picker that lists the non-blank values of one column from a named table and returns the
' value the user accepts. ShowDictionary loads the data and shows the form. A click copies the
' item's first column into lblOpis. SelectedValue returns that label text only after OK or a
' double-click, and an empty string otherwise.
Imports Lanlerix.Kadry.Logic
Public Class frmDictionary
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Public Sub ShowDictionary(ByVal TableName As String, ByVal Field As String)
        With New Lanlerix.Kadry.Logic.Kadry
            Dim Dt As System.Data.DataTable = .GetDictionaryFromTable(TableName, Field)
            GridFill(Dt)
            ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Set True only by OK or a double-click, so cancelling or closing the window leaves
    ''' SelectedValue empty.
    ''' </summary>
    Private _OK As Boolean = False
    Public ReadOnly Property SelectedValue() As String
        Get
            If _OK = False Then Return ""
            Return Me.lblOpis.Text
           
        End Get
    End Property

    ''' <summary>
    ''' Blank or whitespace-only values are skipped, and i counts only the kept rows, so rows "A", "
    ''' ", "B" become items 1 and 2. NoRefresh stays True during the adds, and Invalidate then
    ''' repaints once at the end.
    ''' </summary>
    Private Sub GridFill(ByVal Dt As System.Data.DataTable)
        Me.DsGrid1.NoRefresh = True
        Dim i As Integer = 1
        For Each r As System.Data.DataRow In Dt.Rows
            Dim s As String = r.Item(0).ToString.Trim
            If s.Length > 0 Then
                DsGrid1.Items.Add(New Lanlerix.Controls.dsGrid.dsGridItem(CStr(i), s, -1))
                i += 1
            End If
        Next
        If Dt.Rows.Count > 0 Then Me.DsGrid1.SelectedItemIndex = 0
        Me.DsGrid1.NoRefresh = False
        Me.DsGrid1.Invalidate()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Refuses with a beep until an item has been clicked and its text copied into lblOpis.
        If lblOpis.Text = "" Then Beep() : Exit Sub
        _OK = True
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        _OK = False
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmZusDictionary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.DsGrid1
            .NoRefresh = True
            ' The single 700-wide column holds the dictionary values added by GridFill.
            .Columns.Add("Element", 700, HorizontalAlignment.Left, "")
            .NoRefresh = False
        End With
    End Sub

    Private Sub DsGrid1_ItemClick(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer) Handles DsGrid1.ItemClick
        Me.lblOpis.Text = Me.DsGrid1.Items(ItemIndex).Column(0)
    End Sub

    Private Sub DsGrid1_ItemDblClick(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer) Handles DsGrid1.ItemDblClick
        _OK = True
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
