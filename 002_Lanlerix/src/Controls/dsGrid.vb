' Draws a scrollable, owner-drawn grid of string rows in two picture boxes: picHeader for the
' column titles and picDetail for the rows. When columns or items are added or cleared, the
' collections raise Change. Column_change then rebuilds the cached column positions,
' PrzeliczScrolle lays out the picture boxes and scroll bars, and MeRefresh invalidates them so
' the Paint handlers redraw from ColumnsPos and WindowStartItemIndex. Mouse and key handlers move
' the selection, resize columns, sort and raise the public events. A selected row index of -2
' stands for the extra insert row, and _NoRefresh lets a handler batch several property changes
' into one repaint.
Namespace Controls
''' <summary>
''' Holds the layout state that painting and input handling share. ColumnsPos and GridWidth come
''' from the column widths, WindowStartItemIndex comes from the vertical scroll bar, and the two
''' selection indices drive DrawSelectedItem and the key navigation.
''' </summary>
Public Class dsGrid

#Region "Properties"
#Region "Extended"
    Private _ItemImageList As ImageList

    ''' <summary>
    ''' Column that shows the sort arrow in the header; -1 means none. picHeader_MouseUp compares a
    ''' clicked column against it to decide whether to flip the order or start a new ascending sort.
    ''' </summary>
    Private _SortedColumnIndex As Integer = -1
    ''' <summary>
    ''' While this is None, clicking a header never sorts, because picHeader_MouseUp sorts only when
    ''' an order is already set. A host must assign Ascending or Descending to turn on header
    ''' sorting.
    ''' </summary>
    Private _SortOrder As SortOrder = System.Windows.Forms.SortOrder.None
    ''' <summary>
    ''' Only Clickable gives the hover highlight, the pressed look and sorting. With None,
    ''' PrzeliczScrolle also skips positioning picHeader.
    ''' </summary>
    Private _HeaderStyle As ColumnHeaderStyle = ColumnHeaderStyle.Clickable
    Private _FullRowSelect As Boolean = False
    ''' <summary>
    ''' When True, picDetail_Paint shades alternate rows through Draw2Color before it draws anything
    ''' else.
    ''' </summary>
    Private _Background2Color As Boolean = False
    Private _GridLines As Boolean = False

    ''' <summary>
    ''' -1 means no row, -2 means the insert row (used only with InsertMode), and any other value is
    ''' an index into Items.
    ''' </summary>
    Private _SelectedItemIndex As Integer = -1
    ''' <summary>
    ''' Index into Columns of the selected cell; -1 means none.
    ''' </summary>
    Private _SelectedItemColumnIndex As Integer = -1

    ''' <summary>
    ''' While True, MeRefresh does nothing. Handlers set it around a first property assignment so
    ''' that only the last assignment repaints.
    ''' </summary>
    Private _NoRefresh As Boolean = False
    ''' <summary>
    ''' Adds one row after the last item that shows _dsInsertLine. That row counts in the scroll
    ''' range and is selected as index -2.
    ''' </summary>
    Private _InsertMode As Boolean = False
    ''' <summary>
    ''' Number of extra rows kept below the items (and below the insert row) for PaintInfoLines.
    ''' They are counted in the vertical scroll range.
    ''' </summary>
    Private _InfoLines As Byte = 0
#End Region

    Public Event ColumnClick(ByVal Index As Integer)
    Public Event ItemClick(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer)
    Public Event ItemDblClick(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer)
    Public Event SelectedItemChanged(ByVal ItemIndex As Integer)
    Public Event SelectedXYItemChanged(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer)
    ''' <summary>
    ''' Raised with the old coordinates before a click or a navigation key moves the selection, so a
    ''' handler can check the cell being left.
    ''' </summary>
    Public Event ValidateXYItem(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer)

    ''' <summary>
    ''' Drawn as the last row only while InsertMode is on and this is not Nothing.
    ''' </summary>
    Private _dsInsertLine As dsGridItem
    ''' <summary>
    ''' Pixel positions of one column, measured from the left edge of the whole grid rather than the
    ''' visible area. Each column's Left equals the Right of the column before it.
    ''' </summary>
    Private Structure structColumnPos
        Dim Left As Integer
        Dim Center As Integer
        Dim Right As Integer
        Dim Width As Integer
    End Structure
    ''' <summary>
    ''' FromArgb takes alpha first. The two shadow colors are the darker lines that give the header
    ''' its raised edge.
    ''' </summary>
    Private HeaderColor As Color = Color.FromArgb(243, 246, 246, 246)
    Private HeaderShadow1Color As Color = Color.FromArgb(194, 206, 206, 206)
    Private HeaderShadow2color As Color = Color.FromArgb(137, 148, 148, 148)
    ''' <summary>
    ''' Friend so that PaintInfoLines and any code in the same assembly draw lines in the same color
    ''' as the grid.
    ''' </summary>
    Friend GridLineColor As Color = Color.FromArgb(194, 206, 206, 206)
    ''' <summary>
    ''' Stays Nothing until Column_change runs with at least one column. Painting, PrzeliczScrolle
    ''' and hit testing exit early while it is Nothing.
    ''' </summary>
    Private ColumnsPos() As structColumnPos
    Private ColumnsGroupsRightPos() As Integer
    ''' <summary>
    ''' Total pixel width of all columns, raised to at least the visible width by PrzeliczScrolle.
    ''' picHeader and picDetail are sized to it.
    ''' </summary>
    Private GridWidth As Integer
    ''' <summary>
    ''' Index of the item drawn in the top row of picDetail. Row positions on screen are (index -
    ''' WindowStartItemIndex) * ItemHeight.
    ''' </summary>
    Private WindowStartItemIndex As Integer = 0
    ''' <summary>
    ''' 2 when any column has GroupText: group captions go in the top row and column titles in the
    ''' bottom row.
    ''' </summary>
    Private HeaderRows As Integer = 1
    ''' <summary>
    ''' Type-ahead search text that processFInd builds from key presses and passes to Find in
    ''' uppercase.
    ''' </summary>
    Private buffor As String = ""
    ''' <summary>
    ''' Pixel height of one row and of one header row. Cell rectangles use 16 px of it, leaving a 1
    ''' px border on each side.
    ''' </summary>
    Friend Const ItemHeight As Integer = 18

    Public Sub New()
        InitializeComponent()
        ' MyNew assigns fresh collections to the WithEvents fields, which attaches Column_change
        ' and Items_change to the new instances.
        MyNew()
    End Sub

    ''' <summary>
    ''' Calling it again discards all items and columns without raising Change, so ColumnsPos and
    ''' the scroll bars keep their old values until the next Add or Clear.
    ''' </summary>
    Public Sub MyNew()
        _ColumnHeaderCollection = New ColumnHeaderCollection
        _dsGridItemCollection = New dsGridItemCollection
    End Sub

    ''' <summary>
    ''' Image source for rows whose ImageIndex is not -1. The image is drawn at the left of the
    ''' first column and pushes left-aligned text 16 px right.
    ''' </summary>
    <System.ComponentModel.Category("Extended")> _
    Public Property ItemImageList() As ImageList
        Get
            Return _ItemImageList
        End Get
        Set(ByVal Value As ImageList)
            _ItemImageList = Value
        End Set
    End Property
    <System.ComponentModel.Category("Extended")> _
    Public Property SortedColumnIndex() As Integer
        Get
            Return _SortedColumnIndex
        End Get
        Set(ByVal Value As Integer)
            _SortedColumnIndex = Value
        End Set
    End Property
    <System.ComponentModel.Category("Extended")> _
    Public Property SortOrder() As SortOrder
        Get
            Return _SortOrder
        End Get
        Set(ByVal Value As SortOrder)
            _SortOrder = Value
        End Set
    End Property
    <System.ComponentModel.Category("Extended")> _
    Public Property HeaderStyle() As ColumnHeaderStyle
        Get
            Return _HeaderStyle
        End Get
        Set(ByVal Value As ColumnHeaderStyle)
            _HeaderStyle = Value
        End Set
    End Property
    <System.ComponentModel.Category("Extended")> _
    Public Property FullRowSelect() As Boolean
        Get
            Return _FullRowSelect
        End Get
        Set(ByVal Value As Boolean)
            _FullRowSelect = Value
        End Set
    End Property
    <System.ComponentModel.Category("Extended")> _
    Public Property Background2Color() As Boolean
        Get
            Return _Background2Color
        End Get
        Set(ByVal Value As Boolean)
            _Background2Color = Value
        End Set
    End Property
    <System.ComponentModel.Category("Extended")> _
    Public Property GridLines() As Boolean
        Get
            Return _GridLines
        End Get
        Set(ByVal Value As Boolean)
            _GridLines = Value
        End Set
    End Property
    ''' <summary>
    ''' Shadows the control's own property and forwards to Panel1, whose size MeWidth and MeHeight
    ''' also read.
    ''' </summary>
    <System.ComponentModel.Category("Extended")> _
    Public Shadows Property BorderStyle() As BorderStyle
        Get
            Return Panel1.BorderStyle
        End Get
        Set(ByVal Value As BorderStyle)
            Panel1.BorderStyle = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectedItemIndex() As Integer
        Get
            Return _SelectedItemIndex
        End Get
        Set(ByVal Value As Integer)
            _SelectedItemIndex = Value
            MeRefresh(False, True)
            RaiseEvent SelectedItemChanged(Value)
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectedItemColumnIndex() As Integer
        Get
            Return _SelectedItemColumnIndex
        End Get
        Set(ByVal Value As Integer)
            ' Repaints both header and detail but raises no event. The handlers raise
            ' SelectedXYItemChanged themselves after they set both indices.
            _SelectedItemColumnIndex = Value
            MeRefresh(True, True)
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property SelectedItem() As dsGridItem
        Get
            ' Returns Nothing for -1, for the insert row -2 and for any stale index. The mark and
            ' sort code therefore treats the insert row as no selection.
            If SelectedItemIndex < 0 Or SelectedItemIndex >= Items.Count Or Items.Count = 0 Then Return Nothing
            Return Items.Item(SelectedItemIndex)
        End Get
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Property NoRefresh() As Boolean
        Get
            Return _NoRefresh
        End Get
        Set(ByVal Value As Boolean)
            ' A host can set it during bulk changes. Note that PrzeliczScrolle, which runs on
            ' every Add or Clear, sets it back to False when it finishes.
            _NoRefresh = Value
        End Set
    End Property
    <System.ComponentModel.Category("Extended")> _
    Public Property InsertMode() As Boolean
        Get
            Return _InsertMode
        End Get
        Set(ByVal Value As Boolean)
            _InsertMode = Value
        End Set
    End Property
    <System.ComponentModel.Category("Extended")> _
    Public Property InfoLines() As Byte
        Get
            Return _InfoLines
        End Get
        Set(ByVal Value As Byte)
            _InfoLines = Value
            ' Info lines count in the vertical scroll range, so a new count needs a new layout
            ' pass.
            PrzeliczScrolle()
        End Set
    End Property

    Public Function ItemVisible(ByVal Index As Integer) As Boolean
        ' The visible window is the half-open range from WindowStartItemIndex up to
        ' WindowStartItemIndex + ItemsInScreen. With start 10 and 15 rows on screen, items 10 to
        ' 24 count as visible.
        If Index >= WindowStartItemIndex AndAlso Index < WindowStartItemIndex + ItemsInScreen Then Return True
        Return False
    End Function
    ''' <summary>
    ''' A cell is visible only if its row is on screen and its whole column lies inside the
    ''' horizontal view. With scroll value 100 and width 400, a column from 150 to 230 is visible
    ''' and one from 450 to 520 is not. When the row is off screen, the function ends without Return
    ''' and gives the default False.
    ''' </summary>
    Public Function ItemVisible(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer) As Boolean
        If ColumnIndex < 0 Or ColumnIndex > Columns.Count - 1 Then Return False
        If ItemVisible(ItemIndex) Then
            Dim startpos As Integer
            Dim endpos As Integer = ColumnsPos(ColumnIndex).Right
            startpos = ColumnsPos(ColumnIndex).Left
            If startpos >= HScrollBar1.Value AndAlso endpos < MeWidth + HScrollBar1.Value Then Return True
            Return False
        End If
    End Function
    ''' <summary>
    ''' Makes Index the top row, pulled back so the window does not run past the last item: with 50
    ''' items and 10 rows on screen, 45 becomes 40. It sets only WindowStartItemIndex and
    ''' invalidates; the vertical scroll bar value stays as it was.
    ''' </summary>
    Public Function GoToItem(ByVal Index As Integer) As Boolean
        If Index < 0 Or Index > Items.Count - 1 Then Return False
        If Index + ItemsInScreen > Items.Count Then Index = Items.Count - ItemsInScreen
        WindowStartItemIndex = Index
        Me.Invalidate()
        Return True
    End Function
    ''' <summary>
    ''' Scrolls the row only when it is not already visible. It then puts the column's left edge at
    ''' the left of the view, clamped to the grid's right edge: with GridWidth 600, view 400 and
    ''' column Left 300, the scroll value becomes 200. Setting HScrollBar1.Value fires
    ''' HScrollBar1_ValueChanged, which shifts both picture boxes.
    ''' </summary>
    Public Function GoToItem(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer) As Boolean
        If ColumnIndex < 0 Or ColumnIndex > Columns.Count - 1 Then Return False
        If Not ItemVisible(ItemIndex) AndAlso Not GoToItem(ItemIndex) Then Return False
        Dim startpos As Integer = ColumnsPos(ColumnIndex).Left
        Dim newpos As Integer
        If startpos + MeWidth > GridWidth Then
            newpos = GridWidth - MeWidth
        Else
            newpos = startpos
        End If
        HScrollBar1.Value = newpos
        Return True
    End Function

    ''' <summary>
    ''' Starts at the second DataTable column because dsGridItem's DataRow constructor uses the
    ''' first cell as Key and shifts the rest down by one. Floating-point columns get the Decimal
    ''' type, so sorting uses ComparerItemsDecimal and formatting gets the Decimal type code. Each
    ''' Add raises Change and rebuilds the layout.
    ''' </summary>
    Public Sub ColumnsFromDT(ByVal Dt As DataTable)
        Columns.Clear()
        For i = 1 To Dt.Columns.Count - 1
            Select Case Type.GetTypeCode(Dt.Columns(i).DataType)
                Case TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                    Me.Columns.Add(Dt.Columns(i).ColumnName.ToString, 100, GetType(Decimal), HorizontalAlignment.Left)
                Case Else
                    Me.Columns.Add(Dt.Columns(i).ColumnName.ToString)
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Replaces all items with one dsGridItem per row, keyed by that row's first cell. Each Add
    ''' raises Change, so PrzeliczScrolle runs once per row before the final MeRefresh. A Nothing
    ''' table leaves the grid cleared.
    ''' </summary>
    Public Sub Fill(ByVal Dt As DataTable)
        _NoRefresh = True
        Items.Clear()
        If Dt Is Nothing Then Exit Sub
        For Each Row As DataRow In Dt.Rows
            Items.Add(New dsGridItem(Row))
        Next
        _NoRefresh = False
        MeRefresh()
    End Sub
    ''' <summary>
    ''' Item painted in the insert row. While it is Nothing, the insert row can still be selected as
    ''' -2 but nothing is drawn there.
    ''' </summary>
    Public Property InsertLine() As dsGridItem
        Get
            Return _dsInsertLine
        End Get
        Set(ByVal Value As dsGridItem)
            _dsInsertLine = Value
        End Set
    End Property

#Region "Properties"
    ''' <summary>
    ''' WithEvents so that Items_change receives the collection's Change event.
    ''' </summary>
    Private WithEvents _dsGridItemCollection As dsGridItemCollection
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Items() As dsGridItemCollection
        Get
            Return _dsGridItemCollection
        End Get
    End Property
    Private WithEvents _ColumnHeaderCollection As ColumnHeaderCollection
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Columns() As ColumnHeaderCollection
        Get
            Return _ColumnHeaderCollection
        End Get
    End Property
#End Region
#End Region

#Region "Private"
    Private ReadOnly Property HeaderHeight() As Integer
        Get
            ' 18 px for one header row, 36 px when group captions add a second row.
            Return HeaderRows * ItemHeight
        End Get
    End Property
    ''' <summary>
    ''' Rebuilds ColumnsPos by adding up widths: widths 100, 50 and 80 give Left 0, 100, 150, Right
    ''' 100, 150, 230 and Center 50, 125, 190. ColumnHeader.Width raises nothing, so code that
    ''' changes a width calls this by hand. An empty column list exits and keeps the old ColumnsPos.
    ''' </summary>
    Private Sub Column_change() Handles _ColumnHeaderCollection.Change
        If Columns.Count = 0 Then Exit Sub
        HeaderRows = 1
        ReDim ColumnsPos(Columns.Count - 1)
        With ColumnsPos(0)
            .Left = 0
            .Right = Columns(0).Width
            .Width = .Right
            ' The Double quotient is converted to Integer with rounding, so a width of 100 gives
            ' 50.
            .Center = .Width / 2
        End With
        For i = 1 To Columns.Count - 1
            With ColumnsPos(i)
                .Left = ColumnsPos(i - 1).Right
                .Width = Columns(i).Width
                .Right = .Left + .Width
                .Center = .Left + .Width / 2
                'sprawdzenie, czy jest group text, aby ew. rozszerzyć header
                If Columns(i - 1).GroupText <> "" Then HeaderRows = 2
            End With
        Next
        ' The loop only looks at column i - 1, so the last column's group caption is checked here.
        If Columns(Columns.Count - 1).GroupText <> "" Then HeaderRows = 2

        PrzeliczScrolle()
    End Sub
    Private Sub Items_change() Handles _dsGridItemCollection.Change
        ' Item count changes the vertical scroll range and the insert row's position, so every Add
        ' and Clear reruns the layout.
        PrzeliczScrolle()
    End Sub
    ''' <summary>
    ''' Full layout pass: grid width, horizontal bar, header and detail sizes, vertical bar, and a
    ''' clamped WindowStartItemIndex. It ends with a repaint.
    ''' </summary>
    Private Sub PrzeliczScrolle()
        If ColumnsPos Is Nothing Then Exit Sub
        _NoRefresh = True
        Me.SuspendLayout()
        ' The last column's Right is the total width. Raising it to the view width makes picHeader
        ' and picDetail always fill the panel.
        GridWidth = ColumnsPos(ColumnsPos.Length - 1).Right
        If GridWidth < MeWidth Then GridWidth = MeWidth
        Dim ItemsCount As Integer
        'H Scrol
        If GridWidth > MeWidth Then
            With HScrollBar1
                .Minimum = 0
                .Maximum = GridWidth
                .SmallChange = 100
                .LargeChange = MeWidth
                .Value = 0
                .Visible = True
            End With
        Else
            HScrollBar1.Visible = False
        End If
        'Header
        If _HeaderStyle <> Windows.Forms.ColumnHeaderStyle.None Then
            picHeader.Location = New Point(1, 0)
            picHeader.Size = New Size(GridWidth, HeaderHeight)
        End If
        'Detail
        picDetail.Location = New Point(1, HeaderHeight)
        ' The detail area is the panel height minus the header and, when it is shown, the
        ' horizontal bar. ItemsInScreen and the vertical range both depend on this height.
        picDetail.Size = New Size(GridWidth, MeHeight - HeaderHeight - IIf(HScrollBar1.Visible, HScrollBar1.Height, 0))
        'V Scrol
        ItemsCount = Items.Count
        If _InsertMode Then ItemsCount += 1
        ItemsCount += _InfoLines
        If ItemsCount * ItemHeight > picDetail.Height Then
            With VScrollBar1
                .Minimum = 0
                ' One extra row of margin: 23 rows give Maximum 432 with LargeChange equal to the
                ' detail height. Setting Value to 0 moves the view to the top through
                ' VScrollBar1_ValueChanged when the value actually changes.
                .Maximum = (ItemsCount + 1) * ItemHeight
                .SmallChange = ItemHeight
                .LargeChange = picDetail.Height
                .Value = 0
                .Visible = True
            End With
        Else
            VScrollBar1.Visible = False
        End If
        ' Without a vertical bar the view starts at the top. Otherwise the start is pulled back so
        ' it does not run past the last item: 50 items, 10 on screen and start 45 give 40.
        If WindowStartItemIndex > 0 And Not VScrollBar1.Visible Then WindowStartItemIndex = 0
        If WindowStartItemIndex + ItemsInScreen > Items.Count AndAlso Items.Count - ItemsInScreen > 0 Then _
            WindowStartItemIndex = Items.Count - ItemsInScreen
        Me.ResumeLayout()
        _NoRefresh = False
        MeRefresh()
    End Sub
    Private ReadOnly Property ItemsInScreen() As Integer
        Get
            ' The Double quotient is rounded when converted to Integer, so a detail height of 265
            ' gives 14.7, counted as 15. A row shown by more than half counts as on screen.
            Return picDetail.Height / ItemHeight
        End Get
    End Property
    'repainty
    Private Sub picHeader_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picHeader.Paint
        If ColumnsPos Is Nothing Then Exit Sub
        If Columns.Count = 0 Then Exit Sub
        Dim wd As Integer
        Dim ht As Integer
        ' Clears with the header color, then draws two shadow lines along the bottom edge for the
        ' raised look.
        e.Graphics.Clear(HeaderColor)
        wd = sender.width
        ht = sender.height
        e.Graphics.DrawLine(New Pen(HeaderShadow1Color), 0, ht - 2, wd, ht - 2)
        e.Graphics.DrawLine(New Pen(HeaderShadow2color), 0, ht - 1, wd, ht - 1)
        Dim posx As Integer
        Dim posy As Integer
        ' In a two-row header, column titles, hover highlights and sort arrows use the lower row
        ' (posy 18, height 18). Group captions go in the upper row.
        Select Case HeaderRows
            Case 1 : posy = 0
            Case 2 : posy = ItemHeight
                ht = ItemHeight
        End Select
        ' highlight 
        If _CurrentHeaderMouseMove <> -1 Then
            posx = ColumnsPos(_CurrentHeaderMouseMove).Left : wd = Columns(_CurrentHeaderMouseMove).Width
            If _ColumnMouseDown Then
                e.Graphics.FillRectangle(New SolidBrush(Color.LightGray), New Rectangle(posx, posy, wd - 2, ht - 2))
                e.Graphics.DrawRectangle(Pens.DarkGray, New Rectangle(posx, posy, wd - 2, ht - 2))
                e.Graphics.DrawLine(New Pen(HeaderShadow2color), posx, posy + 1, posx + wd - 1, posy + 1)
                e.Graphics.DrawLine(New Pen(HeaderShadow1Color), posx, posy + 2, posx + wd - 1, posy + 2)
                e.Graphics.DrawLine(New Pen(HeaderShadow2color), posx + 1, posy + 1, posx + 1, HeaderHeight - 1)
                e.Graphics.DrawLine(New Pen(HeaderShadow1Color), posx + 2, posy + 1, posx + 2, HeaderHeight - 1)
            Else
                e.Graphics.FillRectangle(New SolidBrush(Color.White), New Rectangle(posx, posy, wd - 2, ht - 2))
                e.Graphics.DrawLine(Pens.DarkBlue, posx, HeaderHeight - 2, posx + wd, HeaderHeight - 2)
                e.Graphics.DrawLine(Pens.LightBlue, posx, HeaderHeight - 1, posx + wd, HeaderHeight - 1)
            End If
        End If
        'kreski i teskt
        For n = 0 To ColumnsPos.Length - 1
            Dim PrevPosX As Integer
            Dim GroupPaint As Boolean = False
            If n + 1 < Columns.Count - 1 Then
                If Columns(n + 1).GroupText <> "" Then GroupPaint = True
            End If
            posx = ColumnsPos(n).Right + 1
            Dim ty1 As Integer = IIf(GroupPaint, 3, posy + 3)
            Dim ty2 As Integer = sender.height - 5
            e.Graphics.DrawLine(Pens.White, posx, ty1, posx, ty2)
            posx -= 1
            e.Graphics.DrawLine(New Pen(HeaderShadow2color), posx, ty1, posx, ty2)
            posx = ColumnsPos(n).Left + 4
            PrevPosX = 0
            ' The sort arrow sits 10 px left of the column's right edge, and the title rectangle
            ' shrinks by 8 px so the text does not overlap it.
            If n = _SortedColumnIndex And _SortOrder <> SortOrder.None Then
                DrawSort(IIf(_SortOrder = SortOrder.Ascending, True, False), e.Graphics, ColumnsPos(n).Right - 10, posy + 5)
                PrevPosX = 8
            End If
            ' Titles are drawn in dark gray while the control is disabled.
            Dim bs As New SolidBrush(IIf(Me.Enabled, Me.ForeColor(), Color.DarkGray))
            e.Graphics.DrawString(Columns(n).Text, Me.Font, bs, New RectangleF(posx, posy + 2, Columns(n).Width - 4 - PrevPosX, ht - 4))
            ' The group caption is drawn from a point at y 2 without a clipping rectangle, so a
            ' long caption can run across the columns to its right.
            If Columns(n).GroupText <> "" Then e.Graphics.DrawString(Columns(n).GroupText, Me.Font, bs, posx, 2)
        Next
        ' Two lines at y 18 divide the group row from the title row.
        If HeaderRows = 2 Then
            posy = ItemHeight
            e.Graphics.DrawLine(Pens.White, 0, posy, sender.width, posy)
            posy -= 1
            e.Graphics.DrawLine(New Pen(HeaderShadow2color), 0, posy, sender.width, posy)
        End If
        'Kolumna pozycji myszy
        If _SplitPosition <> -1 Then
            e.Graphics.DrawLine(Pens.Black, _SplitPosition, 0, _SplitPosition, sender.height)
        End If
    End Sub
    ''' <summary>
    ''' Draws in layers so later steps cover earlier ones: alternate shading, marked rows,
    ''' horizontal lines, the selected cell, column lines, text, info lines, and finally the resize
    ''' guide.
    ''' </summary>
    Private Sub picDetail_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picDetail.Paint
        If ColumnsPos Is Nothing Then Exit Sub
        ' Any exception thrown in this block is swallowed by the empty Catch and ends painting for
        ' this pass.
        Try
            If Background2Color Then Draw2Color(e.Graphics)
            DrawMarked(e.Graphics)
            Dim pn As New Pen(GridLineColor)
            Dim ptx As Integer
            Dim pty As Integer
            ptx = sender.width : pty = sender.height
            ' With info lines, grid lines stop at the last item or insert row. For example, 20
            ' items plus the insert row with start 5 give 16 rows, so they stop at 288 px.
            If _InfoLines > 0 Then pty = ((Items.Count + IIf(_InsertMode, 1, 0)) - WindowStartItemIndex) * ItemHeight
            If GridLines Then
                For n = ItemHeight To pty Step ItemHeight
                    e.Graphics.DrawLine(pn, 0, n, ptx, n)
                Next
            End If
            e.Graphics.DrawLine(pn, 0, sender.Height - 1, ptx, sender.Height - 1)
            Dim CurrentLine As dsGridItem
            ' The highlight is drawn before the column lines and text so both stay visible on top
            ' of it.
            DrawSelectedItem(e.Graphics)
            If GridLines Then
                For i = 0 To ColumnsPos.Length - 1
                    ptx = ColumnsPos(i).Right
                    e.Graphics.DrawLine(pn, ptx, 0, ptx, pty)
                Next
            End If
            e.Graphics.DrawLine(pn, 0, 0, 0, pty)
            e.Graphics.DrawLine(pn, sender.Width - 2, 0, sender.Width - 2, pty)
            ' Textowka
            Dim B As New SolidBrush(Color.Black)

            ' The upper bound runs one past the last visible item. That final pass draws the
            ' insert row, or exits when there is none. With 20 items and start 5, r runs 0 to 15
            ' and r = 15 is the insert row.
            For r = 0 To Items.Count - WindowStartItemIndex
                ' Text sits 2 px below the row's top line. The loop stops once the next row would
                ' start below the panel.
                pty = r * ItemHeight + 2
                If pty > MeHeight Then Exit For
                If r > Items.Count - WindowStartItemIndex - 1 Then
                    If _InsertMode AndAlso Not IsNothing(_dsInsertLine) Then
                        CurrentLine = _dsInsertLine
                    Else
                        Exit For
                    End If
                Else
                    CurrentLine = Items.Item(WindowStartItemIndex + r)
                End If
                Dim PraceImageIndex As Boolean = False
                If CurrentLine.ImageIndex <> -1 AndAlso _ItemImageList IsNot Nothing Then
                    Try
                        PraceImageIndex = True
                        ' A bad image index or a failed draw is swallowed, and the row's text is
                        ' still drawn.
                        e.Graphics.DrawImage(_ItemImageList.Images.Item(CurrentLine.ImageIndex), New Point(ColumnsPos(0).Left, pty))
                    Catch : End Try
                End If

                Dim bs As New SolidBrush(IIf(Me.Enabled, Me.ForeColor(), Color.Gray))
                Dim tx As String
                For c = 0 To ColumnsPos.Length - 1
                    tx = ""
                    ' Column returns an empty string for a missing cell. The raw text is then
                    ' formatted for the column's type code, and if formatting throws, the raw text
                    ' is kept.
                    Try : tx = CurrentLine.Column(c)
                        tx = Lanlerix.Common.Formating.GetFormatToShow(Type.GetTypeCode(Columns(c).DataType), tx)
                    Catch ex As Exception : End Try
                    ' Dictionary columns show the looked-up name instead of the stored ID. The
                    ' lookup runs after formatting, so it receives the formatted text.
                    If Columns(c).DictionaryRelated Then
                        tx = Columns(c).DictionaryNameFromID(tx)
                    End If
                    ' Left text starts 4 px in, or 20 px when an image is shown. Centered text is
                    ' placed by measured width: Left 100, Width 50 and text 30 px give x 110.
                    ' Right text ends 4 px before the column's right edge.
                    Select Case Columns(c).Alignment
                        Case HorizontalAlignment.Left : ptx = ColumnsPos(c).Left + 4
                            If PraceImageIndex Then ptx += 16
                        Case HorizontalAlignment.Center
                            Dim rsize As Integer = e.Graphics.MeasureString(tx, Me.Font).Width
                            ptx = ColumnsPos(c).Left + (ColumnsPos(c).Width - rsize) / 2
                            If PraceImageIndex And ptx < 20 Then ptx = 20
                        Case HorizontalAlignment.Right
                            Dim rsize As Integer = e.Graphics.MeasureString(tx, Me.Font).Width
                            ptx = ColumnsPos(c).Right - rsize - 4
                    End Select
                    ' The layout rectangle clips text to the column width minus 4 and to 14 px in
                    ' height.
                    e.Graphics.DrawString(tx, Me.Font, bs, New RectangleF(ptx, pty, ColumnsPos(c).Width - 4, 14))
                Next
            Next
            '------ InfoLines
            If _InfoLines > 0 Then
                ' After the loop, pty is the text position of the row below the last item. When
                ' the insert row was drawn, pty still points at it, so one more row height is
                ' added.
                If _InsertMode AndAlso Not IsNothing(_dsInsertLine) Then
                    pty += ItemHeight
                End If
                PaintInfoLines(e.Graphics, pty)
            End If
            '------ Kolumna pozycji myszy
            If _SplitPosition <> -1 Then
                e.Graphics.DrawLine(Pens.Black, _SplitPosition, 0, _SplitPosition, sender.height)
            End If
        Catch : End Try
    End Sub
    ' InfoLine
    Public Overridable Sub PaintInfoLines(ByVal G As Graphics, ByVal PosY As Integer)
        Dim p As New Pen(GridLineColor)
        Dim B As New Pen(Color.Black)
        Dim PosX As Integer
        Dim Width As Integer
        For c As Integer = 0 To Columns.Count - 4
            PosX += Columns(c).Width
        Next
        For c As Integer = Columns.Count - 3 To Columns.Count - 1
            Width += Columns(c).Width
        Next
        Dim Rectangle As Rectangle
        For r = 0 To _InfoLines - 1
            Rectangle = New Rectangle(PosX, PosY + (r * ItemHeight), Width, ItemHeight)
            G.DrawRectangle(p, Rectangle)
            G.DrawString("InfoLine " & r, Me.Font, B.Brush, New RectangleF(PosX, PosY + (r * ItemHeight), Width, 14))
        Next

    End Sub
    ''' <summary>
    ''' Starting at WindowStartItemIndex Mod 2 keeps the shading tied to the item's own index while
    ''' scrolling. With start 3 the loop shades screen rows 1, 3 and 5, which are items 4, 6 and 8,
    ''' so even items stay shaded.
    ''' </summary>
    Private Sub Draw2Color(ByVal G As Graphics)
        Dim b As New SolidBrush(Color.FromKnownColor(KnownColor.LightGoldenrodYellow))
        Dim wdh As Integer
        Dim hgt As Integer
        For i As Integer = WindowStartItemIndex Mod 2 To Items.Count + IIf(_InsertMode, 1, 0) - WindowStartItemIndex - 1 Step 2
            hgt = i * ItemHeight + 2
            If hgt > MeHeight Then Exit For
            wdh = picDetail.Width
            Dim r As New Rectangle(0, hgt, wdh, ItemHeight)
            G.FillRectangle(b, r)
        Next
    End Sub
    ''' <summary>
    ''' Fills rows whose item is Marked in pink. This runs after Draw2Color, so a marked row's pink
    ''' covers the shading.
    ''' </summary>
    Private Sub DrawMarked(ByVal G As Graphics)
        Dim b As New SolidBrush(Color.LightPink)
        Dim wdh As Integer
        Dim hgt As Integer
        For i = 0 To Items.Count - 1 - WindowStartItemIndex
            If WindowStartItemIndex + i >= 0 Then
                If Items.Item(WindowStartItemIndex + i).Marked Then
                    hgt = i * ItemHeight
                    wdh = picDetail.Width
                    Dim r As New Rectangle(0, hgt, wdh, ItemHeight)
                    G.FillRectangle(b, r)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Draws only when both a row and a column are selected. Out-of-range indices are reset through
    ''' the property setters, which repaint and, for the row, raise SelectedItemChanged.
    ''' </summary>
    Private Sub DrawSelectedItem(ByVal G As Graphics)
        If SelectedItemIndex = -1 Or SelectedItemColumnIndex = -1 Then Exit Sub
        If SelectedItemIndex > Items.Count Then
            SelectedItemIndex = -1
            Exit Sub
        End If
        If SelectedItemColumnIndex > Columns.Count Then
            SelectedItemColumnIndex = -1
            Exit Sub
        End If
        Dim rct As Rectangle
        Dim rw As Integer = SelectedItemIndex
        ' The insert row -2 is drawn at screen position Items.Count, which is where
        ' picDetail_Paint puts _dsInsertLine.
        If InsertMode And rw = -2 Then rw = Items.Count
        If rw < 0 Then Exit Sub
        rct = GetItemRectangle(rw, SelectedItemColumnIndex)
        ' With FullRowSelect, the fill spans every column, but the dark outline still marks only
        ' the selected cell.
        If FullRowSelect Then
            Dim r As New Rectangle(1, rct.Top, ColumnsPos(ColumnsPos.Length - 1).Right - 1, rct.Height + 1)
            G.FillRectangle(New SolidBrush(Color.LightBlue), r)
            G.DrawRectangle(System.Drawing.Pens.DarkBlue, rct)
        Else
            G.FillRectangle(New SolidBrush(Color.LightBlue), rct)
            G.DrawRectangle(System.Drawing.Pens.DarkBlue, rct)
        End If
    End Sub
    ''' <summary>
    ''' Draws a 7 px triangle at x, y. Ascending has its base at the bottom and its apex at the top,
    ''' so it points up; descending is the mirror image. One white edge on each gives it a raised
    ''' look.
    ''' </summary>
    Private Sub DrawSort(ByVal Asc As Boolean, ByVal G As Graphics, ByVal x As Integer, ByVal y As Integer)
        Dim b2 As New Pen(HeaderShadow2color)
        Dim w As New Pen(Color.White)
        If Asc Then
            G.DrawLine(w, x, y + 6, x + 6, y + 6)
            G.DrawLine(b2, x, y + 6, x + 3, y)
            G.DrawLine(w, x + 4, y, x + 7, y + 6)
        Else
            G.DrawLine(b2, x, y, x + 6, y)
            G.DrawLine(b2, x, y, x + 3, y + 6)
            G.DrawLine(w, x + 4, y + 6, x + 7, y)
        End If
    End Sub
    ''' <summary>
    ''' Invalidating only queues a Paint on each box. Callers pick which box to repaint to avoid
    ''' redrawing the other.
    ''' </summary>
    Private Sub MeRefresh(Optional ByVal Header As Boolean = True, Optional ByVal Detail As Boolean = True)
        If _NoRefresh Then Exit Sub
        If Header Then picHeader.Invalidate()
        If Detail Then picDetail.Invalidate()
    End Sub
    Private ReadOnly Property MeWidth() As Integer
        Get
            ' Clamped to 0 so layout arithmetic never starts from a negative panel size.
            If Panel1.Width < 0 Then Return 0
            Return Panel1.Width
        End Get
    End Property
    Private ReadOnly Property MeHeight() As Integer
        Get
            Return IIf(Panel1.Height < 0, 0, Panel1.Height)
        End Get
    End Property
    ''' <summary>
    ''' x is in picHeader or picDetail coordinates, which are already grid coordinates because the
    ''' boxes are shifted left by the scroll value. With columns 0-100, 100-150 and 150-230, x 120
    ''' gives 1 and x 230 gives -1.
    ''' </summary>
    Private Function ConvertScreenPositionXToItem(ByVal x As Integer) As Integer
        If ColumnsPos Is Nothing Then Return -1
        For i = 0 To ColumnsPos.Length - 1
            If x < ColumnsPos(i).Right Then Return i
        Next
        Return -1
    End Function
    Private Function ConvertScreenPositionYToItem(ByVal y As Integer) As Integer
        ' Int floors the row, and the view start is added: y 40 with start 10 gives 2 + 10 = 12.
        ' If 12 equals Items.Count and InsertMode is on, the result is -2 for the insert row; any
        ' other index past the items gives -1.
        y = Int(y / ItemHeight) + WindowStartItemIndex
        If y > Items.Count - 1 Then
            If InsertMode And y = Items.Count Then
                y = -2
            Else
                y = -1
            End If
        End If
        Return y
    End Function
    ''' <summary>
    ''' Item 12 with start 10 in a column from 100 to 150 gives the rectangle x 101, y 37, width 48,
    ''' height 16, in picDetail coordinates.
    ''' </summary>
    Friend Function GetItemRectangle(ByVal ItemIndex As Integer, ByVal ItemColumnIndex As Integer) As Rectangle
        Dim startpos As Integer = ColumnsPos(ItemColumnIndex).Left
        Dim endpos As Integer = ColumnsPos(ItemColumnIndex).Right
        Dim pointpos As Integer = (ItemIndex - WindowStartItemIndex) * ItemHeight
        Return New Rectangle(startpos + 1, pointpos + 1, endpos - startpos - 2, 16)
    End Function

    Private Sub dsGrid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' Passes focus to picDetail so key presses reach the KeyDown handler that also listens to
        ' picDetail.
        picDetail.Focus()
    End Sub
    ''' <summary>
    ''' X of the resize guide line in header and detail coordinates; -1 when no resize is in
    ''' progress.
    ''' </summary>
    Private _SplitPosition As Integer = -1
    ''' <summary>
    ''' Column whose right border is being dragged; -1 when none. Set on header mouse down and
    ''' cleared on mouse up.
    ''' </summary>
    Private _SplitColumn As Integer = -1
    ''' <summary>
    ''' Works in three modes: during a resize it moves the guide line; near a column border it shows
    ''' the split cursor; otherwise it tracks which column to highlight.
    ''' </summary>
    Private Sub picHeader_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHeader.MouseMove
        Dim tmp As Integer
        tmp = CursorIsNearColumn(e.X)


        If _SplitColumn <> -1 Then
            'jestesmy w trybie resizowania
            Dim startpos As Integer = 0
            ' The guide cannot move left of the resized column's own left edge, so the new width
            ' is never negative.
            If _SplitColumn > 0 Then startpos = ColumnsPos(_SplitColumn).Left
            If e.X < startpos Then
                _SplitPosition = startpos
            Else
                _SplitPosition = e.X
            End If
            MeRefresh()
        ElseIf tmp <> -1 Then
            Me.Cursor = Cursors.VSplit
            _CurrentHeaderMouseMove = -1
            MeRefresh(True, False)
        Else
            If Me.Cursor IsNot Cursors.Default Then Me.Cursor = Cursors.Default
            If _HeaderStyle <> ColumnHeaderStyle.Clickable Then Exit Sub
            Dim tmp2 As Integer
            ' In a two-row header the group row is never a hover target.
            If HeaderRows > 1 AndAlso e.Y < ItemHeight Then
                If _CurrentHeaderMouseMove <> -1 Then
                    _CurrentHeaderMouseMove = -1
                    MeRefresh(True, False)
                End If
            Else
                tmp2 = ConvertScreenPositionXToItem(e.X)
                If _CurrentHeaderMouseMove <> tmp2 Then
                    _CurrentHeaderMouseMove = tmp2
                    MeRefresh(True, False)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Column under the mouse in the header, or -1. picHeader_MouseUp uses it to pick the sort
    ''' column.
    ''' </summary>
    Private _CurrentHeaderMouseMove As Integer = -1
    Private Sub picHeader_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHeader.MouseLeave
        If Me.Cursor IsNot Cursors.Default Then Me.Cursor = Cursors.Default
        If _HeaderStyle <> ColumnHeaderStyle.Clickable Then Exit Sub
        _CurrentHeaderMouseMove = -1
        MeRefresh(True, False)
    End Sub
    ''' <summary>
    ''' True between mouse down and up on a clickable title. picHeader_Paint then draws that column
    ''' pressed.
    ''' </summary>
    Private _ColumnMouseDown As Boolean = False
    ''' <summary>
    ''' The clicked column also becomes the selected cell column. A press within 3 px of a border
    ''' starts a resize of the column left of that border (resizepos - 1).
    ''' </summary>
    Private Sub picHeader_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHeader.MouseDown
        RaiseEvent ValidateXYItem(SelectedItemIndex, SelectedItemColumnIndex)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SelectedItemColumnIndex = ConvertScreenPositionXToItem(e.X)
            Dim resizepos As Integer = CursorIsNearColumn(e.X)
            If resizepos <> -1 Then
                _SplitPosition = e.X
                _SplitColumn = resizepos - 1
            End If
            ' The pressed look is only for a clickable header, not on a border and not in the
            ' group row.
            If _HeaderStyle <> ColumnHeaderStyle.Clickable Then Exit Sub
            If resizepos <> -1 Then Exit Sub
            If HeaderRows > 1 AndAlso e.Y < ItemHeight Then Exit Sub
            _ColumnMouseDown = True
            MeRefresh(True, False)
        End If
    End Sub
    ''' <summary>
    ''' The right button opens the header menu. A left release either ends a resize or, on a
    ''' clickable title, sorts.
    ''' </summary>
    Private Sub picHeader_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHeader.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Menu = GetHeaderMenu()
            Menu.TrackPopup(sender.PointToScreen(New Point(e.X, e.Y)))
        Else
            If _SplitColumn <> -1 Then
                ' New width is the release x minus the column's left edge: Left 100 and release at
                ' 180 give 80. Widths under 5 become 0, which hides the column and makes arrow and
                ' Tab navigation skip it.
                Dim tmp As Integer = e.X - ColumnsPos(_SplitColumn).Left
                If tmp < 5 Then tmp = 0
                _SplitPosition = -1
                Columns.Item(_SplitColumn).Width = tmp
                ' Width changes raise no Change event, so positions and scroll bars are rebuilt
                ' here.
                Column_change()
                _SplitColumn = -1
                Me.Cursor = Cursors.Default
            Else
                'sortowanie
                If _HeaderStyle <> ColumnHeaderStyle.Clickable Then Exit Sub
                If HeaderRows > 1 AndAlso e.Y < ItemHeight Then Exit Sub
                ' Clicking the sorted column flips its order; clicking another column sorts that
                ' one ascending.
                If _SortOrder <> SortOrder.None AndAlso _CurrentHeaderMouseMove <> -1 Then
                    If _CurrentHeaderMouseMove = _SortedColumnIndex Then
                        Select Case _SortOrder
                            Case SortOrder.None
                            Case SortOrder.Ascending : _SortOrder = SortOrder.Descending
                            Case SortOrder.Descending : _SortOrder = SortOrder.Ascending
                        End Select
                    Else
                        _SortedColumnIndex = _CurrentHeaderMouseMove
                        _SortOrder = SortOrder.Ascending
                    End If
                    ' The selected row is found again by Key after sorting, which moves items.
                    ' Sort raises no Change, so the scroll range is unchanged.
                    Dim tmpk As String = ""
                    If SelectedItem IsNot Nothing Then
                        tmpk = SelectedItem.Key
                    End If
                    Items.Sort(_SortedColumnIndex, _SortOrder, Columns(_SortedColumnIndex).DataType)

                    If tmpk <> "" Then
                        For i = 0 To Items.Count - 1
                            If Items.Item(i).Key = tmpk Then
                                SelectedItemIndex = i
                                Exit For
                            End If
                        Next
                    End If
                    MeRefresh(False, True)
                End If

                _ColumnMouseDown = False
                MeRefresh(True, False)
                ' ColumnClick is raised on every left release outside the group row, even when no
                ' sort happens, and can carry -1.
                RaiseEvent ColumnClick(_CurrentHeaderMouseMove)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The row is set with _NoRefresh on so only the column assignment repaints. Both indices come
    ''' from the click, and -1 or -2 come through unchanged.
    ''' </summary>
    Private Sub picDetail_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDetail.MouseDown
        _NoRefresh = True
        RaiseEvent ValidateXYItem(SelectedItemIndex, SelectedItemColumnIndex)
        Me.SelectedItemIndex = ConvertScreenPositionYToItem(e.Y)
        _NoRefresh = False
        Me.SelectedItemColumnIndex = ConvertScreenPositionXToItem(e.X)
        picDetail.Focus()
        ' Raises the control's own MouseDown so a host sees clicks on the inner picture box; the
        ' coordinates stay relative to picDetail.
        OnMouseDown(e)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            RaiseEvent SelectedXYItemChanged(SelectedItemIndex, SelectedItemColumnIndex)
        End If
    End Sub
    Private Sub picDetail_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDetail.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Menu = GetDetailMenu()
            Menu.TrackPopup(sender.PointToScreen(New Point(e.X, e.Y)))
        Else
            ' ItemClick is raised for any row except -1, including the insert row -2.
            If SelectedItemIndex <> -1 Then RaiseEvent ItemClick(SelectedItemIndex, SelectedItemColumnIndex)
        End If
    End Sub
    Private Sub picDetail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDetail.DoubleClick
        ' Uses the selection that the MouseDown before the double click has just set.
        RaiseEvent ItemDblClick(SelectedItemIndex, SelectedItemColumnIndex)
    End Sub
    Private Sub picDetail_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDetail.MouseMove
        ' Forwards movement as the control's own MouseMove for the host.
        MyBase.OnMouseMove(e)
    End Sub
    Private Sub HScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBar1.ValueChanged
        Me.SuspendLayout()
        ' Both boxes move by the same amount, so the header scrolls with the rows.
        picHeader.Left = 0 - HScrollBar1.Value
        picDetail.Left = 0 - HScrollBar1.Value
        Me.ResumeLayout()
    End Sub
    Private Sub VScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VScrollBar1.ValueChanged
        Dim tmp As Integer
        ' The view start is the scroll value in whole rows: 180 gives 10. It is then clamped to
        ' the rows still needed. With 20 items, no insert row and a 300 px detail, the limit is 21
        ' - Int(15.67) = 6.
        WindowStartItemIndex = Int(VScrollBar1.Value / ItemHeight)
        tmp = Items.Count + 1
        If _InsertMode Then tmp += 1
        tmp += _InfoLines
        tmp = tmp - Int(picDetail.Height / ItemHeight - 1)
        If WindowStartItemIndex > tmp Then WindowStartItemIndex = tmp
        picDetail.Invalidate()
    End Sub
    Private Sub dsGrid_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Layout is skipped while hidden, so it is next recomputed on a resize or a collection
        ' change after the control is shown.
        If Me.Visible Then PrzeliczScrolle()
    End Sub
    ''' <summary>
    ''' Handles both the control and picDetail, so keys work wherever the focus is. Navigation keys
    ''' first raise ValidateXYItem with the old cell.
    ''' </summary>
    Private Sub dsGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, picDetail.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.LineFeed, Keys.Enter, Keys.Left, Keys.Right, Keys.Down, Keys.Up, _
                 Keys.End, Keys.Home, Keys.PageUp, Keys.PageDown
                RaiseEvent ValidateXYItem(SelectedItemIndex, SelectedItemColumnIndex)
        End Select
        Select Case e.KeyCode
            Case Keys.Right
                ' Moves to the next column with a nonzero width. If none is found, the selection
                ' stays.
                For i = SelectedItemColumnIndex + 1 To Columns.Count - 1
                    If Columns(i).Width <> 0 Then
                        SelectedItemColumnIndex = i
                        Exit For
                    End If
                Next
            Case Keys.Left
                For i = SelectedItemColumnIndex - 1 To 0 Step -1
                    If Columns(i).Width <> 0 Then
                        SelectedItemColumnIndex = i
                        Exit For
                    End If
                Next
            Case Keys.Down : GridDown()
            Case Keys.Up : GridUp()
            Case Keys.Enter : RaiseEvent ItemDblClick(SelectedItemIndex, SelectedItemColumnIndex)
            ' Tab moves one column right. From the last column it goes to column 0 of the next
            ' row, or to the insert row after the last item in InsertMode, and then on to the
            ' first column that is not hidden.
            Case Keys.Tab
                If SelectedItemColumnIndex < Columns.Count - 1 Then
                    ' prawo
                    SelectedItemColumnIndex = SelectedItemColumnIndex + 1
                Else
                    ' dolo lub pierwsza
                    If SelectedItemIndex <> -2 Then
                        If SelectedItemIndex < Items.Count - 1 Then
                            ' _NoRefresh suppresses the repaint from the row change. It is cleared
                            ' again just before the visible-column search below.
                            _NoRefresh = True
                            SelectedItemIndex = SelectedItemIndex + 1
                            SelectedItemColumnIndex = 0
                        ElseIf SelectedItemIndex = Items.Count - 1 And InsertMode Then
                            _NoRefresh = True
                            SelectedItemIndex = -2
                            SelectedItemColumnIndex = 0
                        Else
                            ' On the last row without InsertMode, Tab stays put, but the code
                            ' after the Select still scrolls and raises SelectedXYItemChanged.
                            Exit Select
                        End If
                    End If
                    'sprawdz sie kolumna
                    If SelectedItemColumnIndex = 0 Then
                        ' Column 0 may be hidden (width 0), so the first column with a width is
                        ' picked, and with _NoRefresh now off that assignment repaints.
                        _NoRefresh = False
                        For i = 0 To Columns.Count - 1
                            If Columns(i).Width <> 0 Then
                                SelectedItemColumnIndex = i
                                Exit For
                            End If
                        Next
                    End If
                End If
            ' LineFeed goes to the first visible column of the next row, or to the insert row from
            ' the last one. As with Tab, only the final column assignment repaints.
            Case Keys.LineFeed
                _NoRefresh = True
                SelectedItemColumnIndex = 0
                If SelectedItemIndex < Items.Count - 1 Then
                    SelectedItemIndex = SelectedItemIndex + 1
                Else
                    SelectedItemIndex = -2
                End If
                _NoRefresh = False
                For i = 0 To Columns.Count - 1
                    If Columns(i).Width <> 0 Then
                        SelectedItemColumnIndex = i
                        Exit For
                    End If
                Next
            Case Else
                ' Other keys feed the type-ahead search. This path leaves early, so it neither
                ' scrolls nor raises SelectedXYItemChanged here.
                e.Handled = processFInd(e)
                Exit Sub
        End Select
        ' After keyboard movement the selected cell is scrolled into view, and the new position is
        ' reported.
        If Not ItemVisible(SelectedItemIndex, SelectedItemColumnIndex) Then GoToItem(SelectedItemIndex, SelectedItemColumnIndex)
        RaiseEvent SelectedXYItemChanged(SelectedItemIndex, SelectedItemColumnIndex)
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Builds the search text one key at a time and searches the selected column. It returns True
    ''' when a row matched, which marks the key as handled.
    ''' </summary>
    Private Function processFInd(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean
        Select Case e.KeyValue
            ' Three key values empty the buffer so a new search can start.
            Case 13, 46, 8 : buffor = "" : Return True
        End Select
        Select Case e.KeyCode
            ' Numeric keypad keys have key values that are not digit characters, so each is mapped
            ' to its digit explicitly.
            Case Keys.NumPad0 : buffor &= "0"
            Case Keys.NumPad1 : buffor &= "1"
            Case Keys.NumPad2 : buffor &= "2"
            Case Keys.NumPad3 : buffor &= "3"
            Case Keys.NumPad4 : buffor &= "4"
            Case Keys.NumPad5 : buffor &= "5"
            Case Keys.NumPad6 : buffor &= "6"
            Case Keys.NumPad7 : buffor &= "7"
            Case Keys.NumPad8 : buffor &= "8"
            Case Keys.NumPad9 : buffor &= "9"
            ' Other keys are added as the character of their key value, skipping control
            ' characters and the function keys F1 to F24.
            Case Else : If Not Char.IsControl(Chr(e.KeyValue)) AndAlso (e.KeyCode < Keys.F1 Or e.KeyCode > Keys.F24) Then buffor &= Chr(e.KeyValue)
        End Select
        buffor = buffor.ToUpper
        ' The buffer is kept in uppercase, matching Find, which uppercases item text before
        ' comparing.
        Return Find(buffor)
    End Function
    ''' <summary>
    ''' In InsertMode, moving down from the last item enters the insert row -2, which is the lowest
    ''' stop. Without it, the last item is the lowest stop.
    ''' </summary>
    Private Sub GridDown()
        If InsertMode Then
            If SelectedItemIndex = -2 Then Exit Sub
            If SelectedItemIndex = Items.Count - 1 Then
                SelectedItemIndex = -2
            ElseIf SelectedItemIndex < Items.Count - 1 Then
                SelectedItemIndex = SelectedItemIndex + 1
            End If
        Else
            If SelectedItemIndex < Items.Count - 1 Then
                SelectedItemIndex = SelectedItemIndex + 1
            End If
        End If
    End Sub
    Private Sub GridUp()
        ' Moving up from the insert row returns to the last item. With no items the selection
        ' stays on the insert row.
        If InsertMode And SelectedItemIndex = -2 Then
            'insert record
            If Items.Count > 0 Then SelectedItemIndex = Items.Count - 1
        Else
            If SelectedItemIndex > 0 Then SelectedItemIndex = SelectedItemIndex - 1
        End If
    End Sub
    ''' <summary>
    ''' Each notch moves two rows (36 px), clamped to 0 and to Maximum. VScrollBar1_ValueChanged
    ''' then limits the view start. Nothing happens while the vertical bar is hidden.
    ''' </summary>
    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        If Not VScrollBar1.Visible Then Exit Sub
        Dim ss As Integer = VScrollBar1.SmallChange * 2
        If e.Delta > 0 Then
            'góra
            If VScrollBar1.Value > ss Then
                VScrollBar1.Value -= ss
            Else
                VScrollBar1.Value = 0
            End If
        Else
            If VScrollBar1.Value < VScrollBar1.Maximum - ss Then
                VScrollBar1.Value += ss
            Else
                VScrollBar1.Value = VScrollBar1.Maximum
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the index + 1 of the column whose right border is within 3 px of Value, or -1. The
    ''' +1 keeps column 0 distinct from the -1 result: with a border at 100, x 98 returns 1 and the
    ''' resize then targets column 0.
    ''' </summary>
    Private Function CursorIsNearColumn(ByVal Value As Integer) As Integer
        Dim sPos As Integer
        Dim ePos As Integer
        For i = 0 To Columns.Count - 1
            sPos = ColumnsPos(i).Right - 4 : ePos = ColumnsPos(i).Right + 4
            If Value > sPos AndAlso Value < ePos Then Return i + 1
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Picks the item with the most characters in the column and measures that text plus 10 px.
    ''' With IncludingColumns, a longer title wins, plus 20 px. Counting characters rather than
    ''' pixels means a narrower-looking string can be chosen.
    ''' </summary>
    Private Sub subAutosize(ByVal ColumnIndex As Integer, Optional ByVal IncludingColumns As Boolean = False)
        If Items.Count = 0 Then Exit Sub
        Dim longestitem As Integer = 0
        Dim longestitemtextlen As Integer = 0
        Dim newsize As Integer
        For i = 0 To Items.Count - 1
            Dim Value As String = Items.Item(i).Column(ColumnIndex)
            If Value.Length > longestitemtextlen Then longestitem = i : longestitemtextlen = Value.Length
        Next
        Using g As Graphics = CreateGraphics()
            newsize = (g.MeasureString(Items.Item(longestitem).Column(ColumnIndex), Me.Font).Width) + 10
            If IncludingColumns Then
                Dim tx As String = Columns(ColumnIndex).Text
                If tx.Length > longestitemtextlen Then _
                    newsize = g.MeasureString(tx, Me.Font).Width + 20
            End If
        End Using
        ' Widths have a floor of 40 px, except that a column with no item text and no title
        ' collapses to 0.
        If newsize < 40 Then newsize = 40
        If longestitemtextlen = 0 And Columns(ColumnIndex).Text = "" Then newsize = 0
        ' Hidden columns (width 0) stay hidden. Column_change runs anyway because width edits
        ' raise no Change.
        If Columns(ColumnIndex).Width > 0 Then Columns(ColumnIndex).Width = newsize
        Column_change()
    End Sub
    ''' <summary>
    ''' Autosizes every column in turn. Each call reruns Column_change, so the layout is rebuilt
    ''' once per column.
    ''' </summary>
    Public Sub subAutosize(Optional ByVal IncludingColumns As Boolean = False)
        If Items.Count = 0 Then Exit Sub
        For n = 0 To Columns.Count - 1
            subAutosize(n, IncludingColumns)
        Next
    End Sub
    Private Sub MarkCurrent()
        ' Needs a selected row. Without one, nothing is done.
        If SelectedItem Is Nothing Then Exit Sub
        ' Marked rows are filled pink by DrawMarked. The insert row cannot be marked because
        ' SelectedItem is Nothing for -2.
        SelectedItem.Marked = True
        MeRefresh(False, True)
    End Sub
    ''' <summary>
    ''' Marks every row whose text in the selected column exactly equals the selected row's. The
    ''' count includes the selected row, so it must exceed 1 to mean another match; otherwise the
    ''' selected row is unmarked again, even if it was marked before.
    ''' </summary>
    Private Sub MarkSame()
        If SelectedItem Is Nothing Then Exit Sub
        Dim key As String = SelectedItem.Column(SelectedItemColumnIndex)
        Dim cnt As Integer = 0
        For i = 0 To Items.Count - 1
            If Items.Item(i).Column(SelectedItemColumnIndex) = key Then Items.Item(i).Marked = True : cnt += 1
        Next
        If cnt > 1 Then
            MsgBox("Zaznaczono wierszy: " & cnt, MsgBoxStyle.Information, "Zaznaczanie")
            MeRefresh(False, True)
        Else
            MsgBox("Nie znaleziono wierszy.", MsgBoxStyle.Information, "Zaznaczanie")
            SelectedItem.Marked = False
        End If
    End Sub
    ''' <summary>
    ''' Marks every row whose text in the selected column differs from the selected row's, leaves
    ''' existing marks in place, and reports the count.
    ''' </summary>
    Private Sub MarkOther()
        If SelectedItem Is Nothing Then Exit Sub
        Dim key As String = SelectedItem.Column(SelectedItemColumnIndex)
        Dim cnt As Integer = 0
        For i = 0 To Items.Count - 1
            If Items.Item(i).Column(SelectedItemColumnIndex) <> key Then Items.Item(i).Marked = True : cnt += 1
        Next
        If cnt > 0 Then
            MsgBox("Zaznaczono wierszy: " & cnt, MsgBoxStyle.Information, "Zaznaczanie")
            MeRefresh(False, True)
        Else
            MsgBox("Nie znaleziono wierszy.", MsgBoxStyle.Information, "Zaznaczanie")
        End If

    End Sub
    ''' <summary>
    ''' The prompt text is uppercased to match Find's comparison. An empty answer, which includes a
    ''' cancelled InputBox, does nothing.
    ''' </summary>
    Private Sub Find()
        Dim s As String = InputBox("Podaj fragment nazwy", "Szukanie firmy").ToUpper
        If s = "" Then Exit Sub
        Find(s)
    End Sub
    ''' <summary>
    ''' Searches the selected column from the first item for a case-insensitive substring match. Val
    ''' must already be uppercase. The first hit is selected and scrolled into view, and False means
    ''' no row matched.
    ''' </summary>
    Private Function Find(ByVal Val As String) As Boolean
        For i = 0 To Items.Count - 1
            If Items.Item(i).Column(SelectedItemColumnIndex).ToUpper.IndexOf(Val) >= 0 Then
                SelectedItemIndex = i
                GoToItem(i, SelectedItemColumnIndex)
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Unmarks only the selected row and repaints the detail.
    ''' </summary>
    Private Sub MarkClear()
        If SelectedItem Is Nothing Then Exit Sub
        SelectedItem.Marked = False
        MeRefresh(False, True)
    End Sub
    ''' <summary>
    ''' Unmarks every item, then repaints the detail once.
    ''' </summary>
    Private Sub MarkClearAll()
        For i = 0 To Items.Count - 1
            Items.Item(i).Marked = False
        Next
        MeRefresh(False, True)
    End Sub
    ''' <summary>
    ''' Builds tab-separated text: a row of group captions, a row of titles, then one line per item
    ''' with dictionary IDs replaced by names. Every field, including the last on a line, is
    ''' followed by a tab.
    ''' </summary>
    Private Sub ToClipBoard()
        Dim tx As String = ""
        For c = 0 To Columns.Count - 1
            tx &= Columns(c).GroupText & vbTab
        Next
        tx &= vbCrLf
        For c = 0 To Columns.Count - 1
            tx &= Columns(c).Text & vbTab
        Next
        tx &= vbCrLf
        For r = 0 To Items.Count - 1
            For c = 0 To Columns.Count - 1
                If Columns(c).DictionaryRelated Then
                    tx &= Columns(c).DictionaryNameFromID(Items.Item(r).Column(c)) & vbTab
                Else
                    tx &= Items.Item(r).Column(c) & vbTab
                End If
            Next
            tx &= vbCrLf
        Next
        Clipboard.SetDataObject(tx)
    End Sub
    ''' <summary>
    ''' Copies the grid, tells the user to paste, starts the program named by "excel" and sends
    ''' Ctrl+V to the active window. A failure to start shows an error box.
    ''' </summary>
    Private Sub ToExcel()
        ToClipBoard()
        MsgBox("Po uruchomieniu programu, wybierz [Wklej] w wybranym miejscu", MsgBoxStyle.Information, "Export")
        Try
            Diagnostics.Process.Start("excel")
            SendKeys.Send("^V")
        Catch
            MsgBox("Nie udało się uruchomić programu " & "Microsoft Excel ®", MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region

#Region "HeaderPopup"
    ''' <summary>
    ''' The header menu holds only the shared autosize entries that SetCommonMenu adds.
    ''' </summary>
    Private Function GetHeaderMenu() As Crownwood.Magic.Menus.PopupMenu
        Dim topmenu As New Crownwood.Magic.Menus.PopupMenu
        With topmenu
            .Style = Crownwood.Magic.Common.VisualStyle.IDE
            .AnimateStyle = Crownwood.Magic.Menus.Animation.System
            .Font = SystemInformation.MenuFont
            SetCommonMenu(topmenu)
        End With
        Return topmenu
    End Function
    ''' <summary>
    ''' Each command's Tag holds the action name that OnMenuItemClick switches on, so a new entry
    ''' needs a matching Case there.
    ''' </summary>
    Private Sub SetCommonMenu(ByRef topmenu As Crownwood.Magic.Menus.PopupMenu)
        With topmenu
            .Style = Crownwood.Magic.Common.VisualStyle.IDE
            .AnimateStyle = Crownwood.Magic.Menus.Animation.System
            .Font = SystemInformation.MenuFont
            Dim itm As Crownwood.Magic.Menus.MenuCommand
            Dim parent As Crownwood.Magic.Menus.MenuCommand = .MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("Dopasuj szerokość "))
            itm = parent.MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("kolumny", New EventHandler(AddressOf OnMenuItemClick)))
            itm.Tag = "autosize.column"
            itm = parent.MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("wszystkich", New EventHandler(AddressOf OnMenuItemClick)))
            itm.Tag = "autosize.all"
        End With
    End Sub
    ''' <summary>
    ''' Adds the mark, unmark, find and export entries after the shared autosize entries. Each entry
    ''' is dispatched through its Tag.
    ''' </summary>
    Private Function GetDetailMenu() As Crownwood.Magic.Menus.PopupMenu
        Dim topmenu As New Crownwood.Magic.Menus.PopupMenu
        With topmenu
            .Style = Crownwood.Magic.Common.VisualStyle.IDE
            .AnimateStyle = Crownwood.Magic.Menus.Animation.System
            .Font = SystemInformation.MenuFont
            SetCommonMenu(topmenu)
            Dim parent As Crownwood.Magic.Menus.MenuCommand
            Dim itm As Crownwood.Magic.Menus.MenuCommand
            '---
            parent = .MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("-"))
            parent = .MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("Zaznacz"))
            itm = parent.MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("ten", New EventHandler(AddressOf OnMenuItemClick)))
            itm.Tag = "mark.current"
            itm = parent.MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("takie same", New EventHandler(AddressOf OnMenuItemClick)))
            itm.Tag = "mark.same"
            itm = parent.MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("inne niż ten", New EventHandler(AddressOf OnMenuItemClick)))
            itm.Tag = "mark.other"
            parent = .MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("Odznacz"))
            itm = parent.MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("ten", New EventHandler(AddressOf OnMenuItemClick)))
            itm.Tag = "mark.clear"
            itm = parent.MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("wszystkie", New EventHandler(AddressOf OnMenuItemClick)))
            itm.Tag = "mark.clearall"
            '---
            itm = topmenu.MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("-"))
            itm = .MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("Szukaj", New EventHandler(AddressOf OnMenuItemClick)))
            itm.Tag = "find"
            itm = topmenu.MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("-"))
            itm = .MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("Export do schowka", New EventHandler(AddressOf OnMenuItemClick)))
            itm.Tag = "toclipboard"
            itm = .MenuCommands.Add(New Crownwood.Magic.Menus.MenuCommand("Export do " & "Microsoft Excel ®", New EventHandler(AddressOf OnMenuItemClick)))
            itm.Tag = "toexcel"
        End With
        Return topmenu
    End Function
    ''' <summary>
    ''' Keeps a reference to the popup last built by a right click in the header or the detail.
    ''' </summary>
    Private Menu As Crownwood.Magic.Menus.PopupMenu
    ''' <summary>
    ''' Dispatches on the clicked command's Tag. Column autosize needs a selected column; an unknown
    ''' tag does nothing.
    ''' </summary>
    Private Sub OnMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ction As String = sender.tag.ToString
        Select Case ction
            Case "autosize.column" : If SelectedItemColumnIndex >= 0 Then subAutosize(SelectedItemColumnIndex)
            Case "autosize.all" : subAutosize()
            Case "mark.current" : MarkCurrent()
            Case "mark.same" : MarkSame()
            Case "mark.other" : MarkOther()
            Case "mark.clear" : MarkClear()
            Case "mark.clearall" : MarkClearAll()
            Case "find" : Find()
            Case "toclipboard" : ToClipBoard()
            Case "toexcel" : ToExcel()
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Ordered list of dsGridItem. Add and Clear raise Change, which the grid turns into a layout
    ''' pass; Sort does not.
    ''' </summary>
    Public Class dsGridItemCollection
        'Declare the event
        Public Event Change()
        Dim _items As New ArrayList
        Default Public ReadOnly Property Item(ByVal Index As Integer) As dsGridItem
            Get
                ' -1 returns Nothing so callers can pass a "no selection" index. Any other
                ' out-of-range index lets the ArrayList throw.
                If Index = -1 Then Return Nothing
                Return _items.Item(Index)
            End Get
        End Property
        Public ReadOnly Property Count() As Integer
            Get
                If _items Is Nothing Then Return 0
                Return _items.Count
            End Get
        End Property
        Public Function Add(ByVal Value As dsGridItem) As dsGridItem
            _items.Add(Value)
            RaiseEvent Change()
            Return Value
        End Function
        Public Function Add(ByVal Text As String) As dsGridItem
            ' The text serves as both Key and the single column value, with no image.
            Return Add(New dsGridItem(Text, Text, -1))
        End Function
        ''' <summary>
        ''' Replaces the list rather than emptying it, then raises Change so the grid recomputes
        ''' scroll bars.
        ''' </summary>
        Public Sub Clear()
            _items = Nothing
            _items = New ArrayList
            RaiseEvent Change()
        End Sub
        ''' <summary>
        ''' Chooses a comparer from the column type's Name in uppercase; any type not listed, such
        ''' as Single, sorts as text. ArrayList.Sort is not stable, so items with equal keys may
        ''' change order.
        ''' </summary>
        Public Sub Sort(ByVal ColumnIndex As Integer, ByVal ColumnSortOrder As SortOrder, ByVal DataType As Type)
            Select Case DataType.Name.ToUpper
                Case "INTEGER", "BYTE", "SHORT", _
                     "LONG", "INT16", "INT32", "INT64"
                    _items.Sort(New ComparerItemsLong(ColumnIndex, ColumnSortOrder))
                Case "DECIMAL", "DOUBLE"
                    _items.Sort(New ComparerItemsDecimal(ColumnIndex, ColumnSortOrder))
                Case "DATETIME", "DATE"
                    _items.Sort(New ComparerItemsDate(ColumnIndex, ColumnSortOrder))
                Case "BOOLEAN"
                    _items.Sort(New ComparerItemsBoolean(ColumnIndex, ColumnSortOrder))
                Case Else
                    _items.Sort(New ComparerItemsString(ColumnIndex, ColumnSortOrder))
            End Select
        End Sub
#Region "porody Icomparera wg typow danach"
        ''' <summary>
        ''' Culture-aware string comparison of one column. For any order other than Ascending or
        ''' Descending, the function ends without Return and gives 0, so all items compare equal.
        ''' </summary>
        Friend Class ComparerItemsString
            Implements IComparer
            Protected _ColumnIndex As Integer
            Protected _ColumnSortOrder As SortOrder
            Public Sub New(ByVal ColumnIndex As Integer, ByVal ColumnSortOrder As SortOrder)
                _ColumnIndex = ColumnIndex
                _ColumnSortOrder = ColumnSortOrder
            End Sub
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
                Dim OX, OY As String
                OX = CType(x, dsGridItem).Column(_ColumnIndex)
                OY = CType(y, dsGridItem).Column(_ColumnIndex)
                Select Case _ColumnSortOrder
                    Case SortOrder.Ascending : Return String.Compare(OX, OY)
                    Case SortOrder.Descending : Return String.Compare(OY, OX)
                End Select
            End Function
        End Class
        ''' <summary>
        ''' Text that does not convert to Decimal is treated as 0, so "" and non-numeric values sort
        ''' together with real zeros.
        ''' </summary>
        Friend Class ComparerItemsDecimal
            Implements IComparer
            Protected _ColumnIndex As Integer
            Protected _ColumnSortOrder As SortOrder
            Public Sub New(ByVal ColumnIndex As Integer, ByVal ColumnSortOrder As SortOrder)
                _ColumnIndex = ColumnIndex
                _ColumnSortOrder = ColumnSortOrder
            End Sub
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
                Dim OX, OY As Decimal
                OX = 0 : OY = 0
                Try : OX = CType(x, dsGridItem).Column(_ColumnIndex) : Catch ex As Exception : End Try
                Try : OY = CType(y, dsGridItem).Column(_ColumnIndex) : Catch ex As Exception : End Try
                Select Case _ColumnSortOrder
                    Case SortOrder.Ascending : Return Decimal.Compare(OX, OY)
                    Case SortOrder.Descending : Return Decimal.Compare(OY, OX)
                End Select
            End Function
        End Class
        ''' <summary>
        ''' Whole-number comparison; text that does not convert to Long counts as 0.
        ''' </summary>
        Friend Class ComparerItemsLong
            Implements IComparer
            Protected _ColumnIndex As Integer
            Protected _ColumnSortOrder As SortOrder
            Public Sub New(ByVal ColumnIndex As Integer, ByVal ColumnSortOrder As SortOrder)
                _ColumnIndex = ColumnIndex
                _ColumnSortOrder = ColumnSortOrder
            End Sub
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
                Dim OX, OY As Long
                Try : OX = CType(x, dsGridItem).Column(_ColumnIndex) : Catch ex As Exception : OX = 0 : End Try
                Try : OY = CType(y, dsGridItem).Column(_ColumnIndex) : Catch ex As Exception : OY = 0 : End Try
                Select Case _ColumnSortOrder
                    Case SortOrder.Ascending : Return OX.CompareTo(OY)
                    Case SortOrder.Descending : Return OY.CompareTo(OX)
                End Select
            End Function
        End Class
        ''' <summary>
        ''' Text that does not convert to a date keeps the year-1000 default, so ascending order
        ''' puts those rows before every real date.
        ''' </summary>
        Friend Class ComparerItemsDate
            Implements IComparer
            Protected _ColumnIndex As Integer
            Protected _ColumnSortOrder As SortOrder
            Public Sub New(ByVal ColumnIndex As Integer, ByVal ColumnSortOrder As SortOrder)
                _ColumnIndex = ColumnIndex
                _ColumnSortOrder = ColumnSortOrder
            End Sub
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
                Dim OX, OY As Date
                OX = DateSerial(1000, 1, 1) : OY = DateSerial(1000, 1, 1)
                Try : OX = CType(x, dsGridItem).Column(_ColumnIndex) : Catch ex As Exception : End Try
                Try : OY = CType(y, dsGridItem).Column(_ColumnIndex) : Catch ex As Exception : End Try
                Select Case _ColumnSortOrder
                    Case SortOrder.Ascending : Return Date.Compare(OX, OY)
                    Case SortOrder.Descending : Return Date.Compare(OY, OX)
                End Select
            End Function
        End Class
        ''' <summary>
        ''' "YES", "TRUE", "TAK" and "1", in any case, count as True and everything else as False.
        ''' Ascending puts False first because Boolean.CompareTo orders False before True.
        ''' </summary>
        Friend Class ComparerItemsBoolean
            Implements IComparer
            Protected _ColumnIndex As Integer
            Protected _ColumnSortOrder As SortOrder
            Public Sub New(ByVal ColumnIndex As Integer, ByVal ColumnSortOrder As SortOrder)
                _ColumnIndex = ColumnIndex
                _ColumnSortOrder = ColumnSortOrder
            End Sub
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
                Dim OX, OY As Boolean
                Dim x1 As String = CType(x, dsGridItem).Column(_ColumnIndex)
                Dim y1 As String = CType(y, dsGridItem).Column(_ColumnIndex)
                Select Case x1.ToUpper
                    Case "YES", "TRUE", "TAK", "1" : OX = True
                    Case Else : OX = False
                End Select
                Select Case y1.ToUpper
                    Case "YES", "TRUE", "TAK", "1" : OY = True
                    Case Else : OY = False
                End Select
                Select Case _ColumnSortOrder
                    Case SortOrder.Ascending : Return OX.CompareTo(OY)
                    Case SortOrder.Descending : Return OY.CompareTo(OX)
                End Select
            End Function
        End Class
#End Region
    End Class
    ''' <summary>
    ''' One row: a Key that identifies it across sorting, its column texts, a mark flag and an image
    ''' index.
    ''' </summary>
    Public Class dsGridItem
        Public Sub New(ByVal Key As String, ByVal Value As String, Optional ByVal ImageIndex As Integer = -1)
            Me.Key = Key
            ' Creates a one-cell row, so every column after the first reads as an empty string.
            ReDim _SubItems(0) : Column(0) = Value
            Me.ImageIndex = ImageIndex
        End Sub
        Public Sub New(ByVal Key As String, ByVal Values() As String, Optional ByVal ImageIndex As Integer = -1)
            Me.Key = Key
            If Values.Length = 0 Then Exit Sub
            ' The array is cloned, so later changes to the caller's array do not reach the row. An
            ' empty array exits first and leaves no cells with ImageIndex -1.
            _SubItems = Values.Clone
            Me.ImageIndex = ImageIndex
        End Sub
        ''' <summary>
        ''' The first cell becomes Key, falling back to "NullKey" through CorrectNull, and the
        ''' remaining cells shift down by one. A 4-cell row gives column indices 0 to 2, matching
        ''' ColumnsFromDT, which skips the first DataTable column. A one-cell row gives an empty
        ''' cell array.
        ''' </summary>
        Public Sub New(ByVal row As DataRow, Optional ByVal ImageIndex As Integer = -1)
            Dim fcnt As Integer = row.ItemArray.Length
            If fcnt = 0 Then Exit Sub
            ReDim _SubItems(fcnt - 2)
            Key = Lanlerix.Common.ADONET.CorrectNull(row(0), "NullKey")
            For i = 1 To fcnt - 1
                _SubItems(i - 1) = Lanlerix.Common.ADONET.CorrectNull(row(i), "")
            Next
            Me.ImageIndex = ImageIndex
        End Sub
        Private _SubItems() As String
        Public Key As String
        Public Marked As Boolean = False
        ''' <summary>
        ''' Reading a missing cell, or reading when there are no cells, returns an empty string.
        ''' Writing past the array throws.
        ''' </summary>
        Default Public Property Column(ByVal index As Integer) As String
            Get
                Try
                    Return _SubItems(index)
                Catch
                    Return ""
                End Try
            End Get
            Set(ByVal value As String)
                _SubItems(index) = value
            End Set
        End Property
        Public Property ImageIndex() As Integer
            Get
                Return _ImageIndex
            End Get
            Set(ByVal value As Integer)
                _ImageIndex = value
            End Set
        End Property
        Private _Text As String = "Column"
        Private _ImageIndex As Integer = -1
    End Class
    ''' <summary>
    ''' Ordered list of ColumnHeader. Add and Clear raise Change, which drives Column_change; edits
    ''' to a column's own properties raise nothing.
    ''' </summary>
    Public Class ColumnHeaderCollection
        'Declare the event
        Public Event Change()
        Dim _Items As New Collection
        Default Public ReadOnly Property Item(ByVal index As Integer) As ColumnHeader
            Get
                If index < 0 Then Return Nothing
                ' Collection is 1-based, so grid index 0 is stored at 1. A negative index returns
                ' Nothing.
                Return _Items.Item(index + 1)
            End Get
        End Property
        Public Function Add(ByVal Value As ColumnHeader) As ColumnHeader
            _Items.Add(Value)
            RaiseEvent Change()
            Return Value
        End Function
        Public Function Add() As ColumnHeader
            ' Columns added without a width are 100 px wide, left-aligned and typed as String.
            Return Add(New ColumnHeader("Column", 100, HorizontalAlignment.Left, "", GetType(String)))
        End Function
        Public Function Add(ByVal Text As String) As ColumnHeader
            Return Add(New ColumnHeader(Text, 100, HorizontalAlignment.Left, "", GetType(String)))
        End Function
        Public Function Add(ByVal Text As String, ByVal Width As Integer, Optional ByVal Alignment As HorizontalAlignment = HorizontalAlignment.Left, Optional ByVal GroupText As String = "") As ColumnHeader
            Return Add(New ColumnHeader(Text, Width, Alignment, GroupText, GetType(String)))
        End Function
        Public Function Add(ByVal Text As String, ByVal Width As Integer, ByVal ColumnDataType As Type, Optional ByVal Alignment As HorizontalAlignment = HorizontalAlignment.Left, Optional ByVal GroupText As String = "") As ColumnHeader
            Return Add(New ColumnHeader(Text, Width, Alignment, GroupText, ColumnDataType))
        End Function
        Public Sub Clear()
            _Items = Nothing
            _Items = New Collection
            RaiseEvent Change()
        End Sub
        Public ReadOnly Property Count() As Integer
            Get
                Return _Items.Count
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Describes one column: title, pixel width (0 hides it), alignment, optional group caption,
    ''' the data type used for sorting and formatting, and an optional ID-to-name dictionary.
    ''' </summary>
    Public Class ColumnHeader
        Public Sub New(ByVal Text As String, ByVal Width As Integer, ByVal Alignment As HorizontalAlignment, Optional ByVal GroupText As String = "")
            Me.Text = Text
            Me.Width = Width
            Me.GroupText = GroupText
            Me.Alignment = Alignment
            ' Without an explicit type the column sorts and formats as String.
            DataType = GetType(String)
        End Sub
        Public Sub New(ByVal Text As String, ByVal Width As Integer, ByVal Alignment As HorizontalAlignment, ByVal GroupText As String, ByVal ColumnDatatype As Type)
            Me.Text = Text
            Me.Width = Width
            Me.GroupText = GroupText
            Me.Alignment = Alignment
            DataType = ColumnDatatype
        End Sub
        Private _Text As String = "Column"
        Private _Width As Integer = 200
        Private _GroupText As String = ""
        Private _Align As HorizontalAlignment = HorizontalAlignment.Left
        Private _DataType As Type
        Private _DictionaryRelated As Boolean = False
        Private _Dictionary As DataTable
        Public Property Text() As String
            Get
                Return _Text
            End Get
            Set(ByVal Value As String)
                _Text = Value
            End Set
        End Property
        Public Property Width() As Integer
            Get
                Return _Width
            End Get
            Set(ByVal Value As Integer)
                _Width = Value
            End Set
        End Property
        Public Property GroupText() As String
            Get
                Return _GroupText
            End Get
            Set(ByVal Value As String)
                _GroupText = Value
            End Set
        End Property
        Public Property Alignment() As HorizontalAlignment
            Get
                Return _Align
            End Get
            Set(ByVal Value As HorizontalAlignment)
                _Align = Value
            End Set
        End Property
        Public Property DataType() As Type
            Get
                Return _DataType
            End Get
            Set(ByVal Value As Type)
                _DataType = Value
            End Set
        End Property
        Public ReadOnly Property DictionaryRelated() As Boolean
            Get
                Return _DictionaryRelated
            End Get
        End Property
        ''' <summary>
        ''' Makes the table's first column the primary key so DataRowCollection.Find can look up
        ''' IDs, and turns on DictionaryRelated. It cannot be turned off afterwards because
        ''' DictionaryRelated is read-only.
        ''' </summary>
        Public Property Dictionary() As DataTable
            Get
                Return _Dictionary
            End Get
            Set(ByVal Value As DataTable)
                _Dictionary = Value
                Dim mycol(0) As DataColumn
                mycol(0) = _Dictionary.Columns(0)
                _Dictionary.PrimaryKey = mycol
                _DictionaryRelated = True
            End Set
        End Property
        ''' <summary>
        ''' Returns the second column of the row whose key equals ID. An empty ID or an unknown key
        ''' returns an empty string, so the cell shows blank.
        ''' </summary>
        Default Friend ReadOnly Property DictionaryNameFromID(ByVal ID As String) As String
            Get
                If ID = "" Then Return ""
                Dim ret As String = ""
                Dim row As DataRow = _Dictionary.Rows.Find(ID)
                If Not row Is Nothing Then ret = row(1)
                Return ret
            End Get
        End Property
        Private _AdditionalInfo As Object = Nothing
        ''' <summary>
        ''' Free slot for host data; the grid itself never reads it.
        ''' </summary>
        Public Property AdditionalInfo() As Object
            Get
                Return _AdditionalInfo
            End Get
            Set(ByVal Value As Object)
                _AdditionalInfo = Value
            End Set
        End Property
    End Class
    ' PictureBox w celu przechwycenia wszytkich keydownow
    Friend Class dsGridPictureBox
        Inherits PictureBox
        ''' <summary>
        ''' Treating every key as an input key keeps Tab and the arrow keys from moving focus, so
        ''' they reach the grid's KeyDown handler.
        ''' </summary>
        Protected Overrides Function IsInputKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
            Return True
        End Function
    End Class
End Class
End Namespace
