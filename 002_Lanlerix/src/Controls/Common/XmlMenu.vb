Imports system.xml
Imports system.io
Imports system.data
Imports system.text

Namespace Controls.Common
Public Class XmlMenu
    Event SelectedMenuChanged(ByVal Index As Integer, ByVal Text As String)
    Private _menu As Windows.Forms.ContextMenu
    ''' <summary>
    ''' Maps each menu position to its item value under the keys "K0", "K1", and so on. It is
    ''' rebuilt on every load.
    ''' </summary>
    Private _Values As Collection
    ''' <summary>
    ''' Kept across loads, so it can point past the end of a newly loaded, shorter menu until
    ''' SetView runs.
    ''' </summary>
    Dim mCurrentViewIndex As Integer = 0
    Private _Checked As Boolean = True
    Public Property ShowChecked() As Boolean
        Get
            Return _Checked
        End Get
        Set(ByVal value As Boolean)
            _Checked = value
        End Set
    End Property
    Public ReadOnly Property CurrentViewIndex() As Integer
        Get
            Return mCurrentViewIndex
        End Get
    End Property
    ''' <summary>
    ''' Needs a prior successful load; it reads the value stored for the current position.
    ''' </summary>
    Public ReadOnly Property CurrentValue() As String
        Get
            Return _Values.Item("K" & CurrentViewIndex)
        End Get
    End Property
    Public Sub ShowMenu(ByVal Ctrl As Windows.Forms.Control, Optional ByVal AddToLeftPosition As Single = 0)
        ' Opens the menu just below Ctrl, at x = AddToLeftPosition rounded by CInt.
        _menu.Show(Ctrl, New Drawing.Point(CInt(AddToLeftPosition), Ctrl.Size.Height))
    End Sub
    Public Function LoadMenuItemsFromXML(ByVal XMLFileName As String, ByVal ID As String, ByVal StartViewIndex As Integer) As Boolean
        Dim _xsltl As New Lanlerix.Common.Xml.StructLogic(XMLFileName)
        Dim _Row As DataRow() = _xsltl.GetItems(ID)
        ' Returns False and keeps the previous menu when no rows come back.
        If _Row Is Nothing Then Exit Function
        Dim _items(_Row.Length - 1) As Windows.Forms.MenuItem
        Dim _index As Integer
        _Values = New Collection
        For _index = 0 To _Row.Length - 1
            _items(_index) = New Windows.Forms.MenuItem
            ' Column 0 is the caption and column 1 the value, the reverse of
            ' LoadMenuItemsFromDataTable.
            _items(_index).Text = _Row(_index).Item(0)
            AddHandler _items(_index).Click, AddressOf MenuItem_Click
            _Values.Add(_Row(_index).Item(1).ToString, "K" & _index)
        Next
        _menu = New Windows.Forms.ContextMenu(_items)
        ' A start index past the end falls back to 0; -1 loads the menu without selecting
        ' anything.
        If StartViewIndex > _Row.Length - 1 Then StartViewIndex = 0
        If StartViewIndex <> -1 Then SetView(StartViewIndex)
        Return True
    End Function
    Public Function LoadMenuItemsFromDataTable(ByVal dt As DataTable, ByVal StartViewIndex As Integer) As Boolean
        If dt.Rows.Count = 0 Then Exit Function
        Dim _items(dt.Rows.Count - 1) As Windows.Forms.MenuItem
        Dim _index As Integer
        _Values = New Collection
        For _index = 0 To dt.Rows.Count - 1
            _items(_index) = New Windows.Forms.MenuItem
            _items(_index).Text = dt.Rows(_index).Item(1)
            AddHandler _items(_index).Click, AddressOf MenuItem_Click
            _Values.Add(dt.Rows(_index).Item(0).ToString, "K" & _index)
        Next
        _menu = New Windows.Forms.ContextMenu(_items)
        If StartViewIndex > dt.Rows.Count - 1 Then StartViewIndex = 0
        If StartViewIndex <> -1 Then SetView(StartViewIndex)
        Return True
    End Function
    Public Sub SetView(ByVal Index As Integer)
        ' The bound check skips unchecking when the old index lies beyond the items of the current
        ' menu.
        If _Checked AndAlso mCurrentViewIndex < _menu.MenuItems.Count Then _menu.MenuItems(mCurrentViewIndex).Checked = False
        mCurrentViewIndex = Index
        If _Checked Then _menu.MenuItems(mCurrentViewIndex).Checked = True
        RaiseEvent SelectedMenuChanged(Index, _menu.MenuItems(mCurrentViewIndex).Text)
    End Sub
    Private Sub MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Index is the item's position in the menu, which matches its "K" key in _Values. sender
        ' is late-bound here.
        SetView(sender.index)
    End Sub
End Class
End Namespace
