' Drives a WinForms ListView as a read-only grid filled from a DataTable whose first column holds
' the row ID. FillFromDT builds headers through a name mapping and turns coded values into names
' through database or XML dictionaries. It also records a type per shown column, which later
' drives sorting, and then sorts, marks the sorted header, sizes the columns and stripes the rows.
' Header clicks reuse the same comparer and type array, so FillFromDT must run before any column
' is clicked. A right-click opens an XML-defined popup menu whose keys act on the selected row or
' on the whole list.
Imports System.Windows.Forms
Imports Lanlerix.Common
Imports System.Data
Imports System.Drawing
Imports Crownwood.Magic.Menus
Imports Lanlerix.Controls.Common
Imports Lanlerix.Common.Xml
Imports System.Globalization

Namespace Controls.Managers

    Public Class ExtendedListView
        Private _DictionaryNames As String()
        Private _ConnectionString As String
        Private _CommonConnectionString As String
        Private _CommonConnectionString2 As String
        Private _XmlDIctionaryFileName As String
        Private _XmlDIctionaryFileName2 As String

        Public Sub New(ByVal ConnectedControl As ListView, ByVal XMLFIleMapowanie As String)
            _Control = ConnectedControl
            _XmlFileMapping = XMLFIleMapowanie
            Init()
        End Sub

        ''' <summary>
        ''' Only drops the reference to the ListView; the control itself is not disposed here.
        ''' </summary>
        Public Sub Dispose()
            _Control = Nothing
        End Sub

        Public Property CurrentID() As Long
            Get
                ' Returns -1 when no row is selected; otherwise it parses the Tag, which
                ' FillFromDT sets to the first column's value as text.
                If _Control.SelectedItems.Count = 0 Then Return -1
                Return CLng(_Control.SelectedItems(0).Tag)
            End Get
            Set(ByVal Value As Long)
                ' Every item whose Tag equals the value is scrolled into view and selected;
                ' MultiSelect is off, so one row stays selected.
                For Each i As ListViewItem In _Control.Items
                    If Convert.ToInt64(i.Tag) = Value Then
                        i.EnsureVisible() ' set item in the visible area if necessary
                        i.Selected = True
                    End If
                Next
            End Set
        End Property

        ''' <summary>
        ''' One entry per shown data column, in the same order. An empty entry means the value is
        ''' shown formatted, and a non-empty entry is a lookup spec such as "DB:table",
        ''' "DB:table:c", "XML:key" or "XMLZ:key".
        ''' </summary>
        Public WriteOnly Property DictionaryNames() As String()
            Set(ByVal Value As String())
                _DictionaryNames = Value
            End Set
        End Property

        Public Property ConnectionString() As String
            Get
                Return _ConnectionString
            End Get
            Set(ByVal Value As String)
                _ConnectionString = Value
            End Set
        End Property

        Public Property CommonConnectionString() As String
            Get
                Return _CommonConnectionString
            End Get
            Set(ByVal Value As String)
                _CommonConnectionString = Value
            End Set
        End Property

        Public Property CommonConnectionString2() As String
            Get
                Return _CommonConnectionString2
            End Get
            Set(ByVal Value As String)
                _CommonConnectionString2 = Value
            End Set
        End Property

        Public Property XmlDIctionaryFileName() As String
            Get
                Return _XmlDIctionaryFileName
            End Get
            Set(ByVal Value As String)
                _XmlDIctionaryFileName = Value
            End Set
        End Property

        Public Property XmlDIctionaryFileName2() As String
            Get
                Return _XmlDIctionaryFileName2
            End Get
            Set(ByVal Value As String)
                _XmlDIctionaryFileName2 = Value
            End Set
        End Property

        Public Sub FillFromDT(ByVal dt As DataTable, ByVal InvisibleColumns As String())
            ' The names are compared with upper-cased friendly header text, so they must be given
            ' in upper case to match.
            _InvisibleColumns = InvisibleColumns
            FillFromDT(dt)
        End Sub

        Public Sub FillFromDT(ByVal dt As DataTable)
            ' Layout is suspended and the control hidden so that clearing and refilling many items
            ' does not repaint after each change.
            _Control.SuspendLayout()
            _Control.Visible = False

            Dim map As New MapowanieNazw(_XmlFileMapping)

            _Control.Items.Clear()
            _Control.Columns.Clear()


            For Each col As DataColumn In dt.Columns
                ' Only a column literally named ID (any case) gets no header. The data loop below
                ' always skips column 0 instead, so the ID is expected to be the first column.
                If col.ColumnName.ToUpper <> "ID" Then
                    Dim chp As New ColumnHeader
                    chp.Text = map.GetFriendlyName(col.ColumnName)
                    If (Not _InvisibleColumns Is Nothing) AndAlso (Array.IndexOf(_InvisibleColumns, chp.Text.ToUpper) <> -1) Then
                        ' A hidden column keeps its slot with width 0, which keeps the indexes of
                        ' sub-items and headers aligned.
                        chp.Width = 0
                    End If
                    _Control.Columns.Add(chp)
                End If
            Next
            Dim tmp(dt.Columns.Count - 1) As String

            ' Shown column i comes from data column i+1, so the type array has one spare slot at
            ' the end.
            ReDim _ColumnsType(dt.Columns.Count - 1)

            'Wyszukiwnie typow kolumn
            For i As Integer = 0 To dt.Columns.Count - 2
                ' A column filled through a dictionary shows names, so it is typed String and
                ' sorts as text rather than by its stored code.
                If Not _DictionaryNames Is Nothing AndAlso _DictionaryNames(i) <> "" Then
                    _ColumnsType(i) = GetType(String)
                Else
                    _ColumnsType(i) = dt.Columns.Item(i + 1).DataType()
                End If
            Next

            Dim what2ins As String = ""

            For Each row As DataRow In dt.Rows

                For i As Integer = 1 To dt.Columns.Count - 1
                    If Not _DictionaryNames Is Nothing AndAlso _DictionaryNames(i - 1) <> "" Then
                        ' Splits the spec at colons: part 0 picks the source, part 1 is the table
                        ' or dictionary key, and an optional part 2 picks a connection.
                        Dim tmp2 As String() = _DictionaryNames(i - 1).Split(":")

                        Select Case tmp2(0).ToUpper
                            Case "DB"
                                If tmp2.Length = 3 Then
                                    ' "c" reads from CommonConnectionString and "b" from
                                    ' CommonConnectionString2; a two-part DB spec uses
                                    ' ConnectionString.
                                    Select Case tmp2(2)
                                        Case "c"
                                            what2ins = LookupName(CommonConnectionString, tmp2(1), row.Item(i))
                                        Case "b"
                                            what2ins = LookupName(CommonConnectionString2, tmp2(1), row.Item(i))
                                    End Select
                                Else
                                    what2ins = LookupName(ConnectionString, tmp2(1), row.Item(i))
                                End If
                            Case "XML"
                                Dim dictionary As New Dictionary(_XmlDIctionaryFileName)
                                what2ins = CStr(dictionary.GetName(tmp2(1), row.Item(i).ToString))
                            Case "XMLZ"
                                Dim dictionary2 As New Dictionary(_XmlDIctionaryFileName2)
                                ' Unlike XML, XMLZ trims the stored value and leaves blank values
                                ' empty without calling the dictionary.
                                what2ins = row.Item(i).ToString.Trim
                                If what2ins <> "" Then
                                    what2ins = CStr(dictionary2.GetName(tmp2(1), what2ins))
                                End If
                        End Select
                    Else
                        ' A plain value is formatted by the type recorded for its shown column,
                        ' the same type the comparer later uses.
                        what2ins = Formating.GetFormatToShow(_ColumnsType(i - 1), row.Item(i).ToString)

                    End If
                    tmp(i - 1) = what2ins
                Next
                Dim itm As New ListViewItem(tmp)
                ' The ID is kept as text in the Tag; CurrentID parses it back to a Long.
                itm.Tag = row.Item(0).ToString
                _Control.Items.Add(itm)
            Next
            ' Sorts by the second column when the first one is hidden, so the initial order
            ' follows a visible column.
            _SortedColumn = IIf(_Control.Columns(0).Width = 0, 1, 0)
            _Comparer.Column = _SortedColumn
            _Comparer.ColumnType = _ColumnsType(_SortedColumn)
            _Comparer.Sorting = SortOrder.Ascending
            _Control.ListViewItemSorter = _Comparer
            _Control.Sort()
            ' Clears any leftover markers from every header before adding the new one, because the
            ' headers were just rebuilt.
            DelSortInAllHeader()
            ShowSortInHeader(_SortedColumn)
            Autosize()
            Set2Background()

            _Control.Visible = True
            _Control.ResumeLayout()
        End Sub

#Region " Fields "
        Private WithEvents _Control As ListView
        Private _ContextMenu As PopupMenu
        Private WithEvents _XMLmenu As XMLMagicMenu = New XMLMagicMenu("menu.xml", "listview")
        Private _XmlFileMapping As String
        Private _InvisibleColumns As String()
#End Region


#Region " Methods "
        ''' <summary>
        ''' Runs "SELECT name FROM &lt;table&gt; WHERE id=&lt;literal&gt;" and returns the first
        ''' name found. The table name is taken from the spec as written.
        ''' </summary>
        Private Shared Function LookupName(ByVal conn As String, ByVal table As String, ByVal value As Object) As String
            ' A missing ID or an ID without a matching row is shown as an empty string.
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Dim result As DataTable = ADONET.GetQuery(conn, "SELECT name FROM " & table & " WHERE id=" & IdLiteral(value), False, "ADO.NET")
            If result.Rows.Count = 0 Then Return ""
            Return CStr(result.Rows(0).Item(0))
        End Function

        Private Shared Function IdLiteral(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return "NULL"
            Select Case Type.GetTypeCode(value.GetType())
                ' Numbers are written with the invariant culture, so a Double such as 2.5 becomes
                ' "2.5" even where the comma is the decimal separator.
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, _
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                    Return Convert.ToString(value, CultureInfo.InvariantCulture)
            End Select
            Dim text As String = value.ToString().Trim()
            Dim number As Long
            ' Text holding a whole number is normalised, so " 007 " becomes 7 and is compared as a
            ' number.
            If Long.TryParse(text, NumberStyles.Integer, CultureInfo.InvariantCulture, number) Then
                Return number.ToString(CultureInfo.InvariantCulture)
            End If
            ' Any other text is quoted with single quotes doubled, so O'Neil becomes 'O''Neil'.
            Return "'" & value.ToString().Replace("'", "''") & "'"
        End Function

        Private Sub Init()
            With _Control
                .AllowColumnReorder = True
                .FullRowSelect = True
                ' HideSelection off keeps the selected row highlighted when the list loses focus.
                .HideSelection = False
                .MultiSelect = False
            End With
        End Sub

        Private Sub Autosize()
            If _Control.Items.Count = 0 Then Exit Sub
            ' Each column is sized from the longest text, by character count, among at most the
            ' first ten rows. That text is measured in pixels, given 10 px of padding and raised
            ' to at least 40. For example, text measuring 25 px gives 35 px, which becomes 40.
            For c As Integer = 0 To _Control.Columns.Count - 1
                Dim what2ins As String = _Control.Items.Item(0).SubItems.Item(c).Text
                Dim value As String = what2ins
                Dim i As Integer = 1
                Do While i < _Control.Items.Count And i < 10
                    what2ins = _Control.Items.Item(i).SubItems.Item(c).Text
                    If value.Length < what2ins.Length Then value = what2ins
                    i += 1
                Loop
                Dim size As Integer
                Using g As Graphics = _Control.CreateGraphics()
                    size = CInt(g.MeasureString(value, _Control.Font).Width + 10)
                End Using
                If size < 40 Then size = 40
                ' Columns hidden with width 0 are left hidden.
                If _Control.Columns.Item(c).Width > 0 Then _Control.Columns.Item(c).Width = size
            Next
        End Sub


        Private Sub Set2Background()
            Dim clr As Boolean
            ' Rows alternate white and lemon chiffon, starting with white. This runs again after
            ' each sort, since rows change place, and it also clears any green mark.
            For Each lvi As ListViewItem In _Control.Items
                If CBool(clr) Then
                    lvi.BackColor = Color.LemonChiffon
                Else
                    lvi.BackColor = Color.White
                End If
                clr = Not clr
            Next
        End Sub

#Region " Sorting "
        Private _Comparer As New ListViewComparer
        Private _SortedColumn As Integer = 1

        Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles _Control.ColumnClick
            ' The marker is removed from the previously sorted header before a marker is added to
            ' the newly sorted one.
            DelSortInHeader(_SortedColumn)
            ' A click on the sorted column reverses the order. A click on another column sorts it
            ' ascending using the type recorded for it.
            If _Comparer.Column = e.Column Then
                _Comparer.Sorting = SortReverse(_Comparer.Sorting)
            Else
                _SortedColumn = e.Column
                _Comparer.Column = _SortedColumn
                _Comparer.ColumnType = _ColumnsType(_SortedColumn)
                _Comparer.Sorting = SortOrder.Ascending
            End If
            _Control.Sort()
            Set2Background()
            ShowSortInHeader(_SortedColumn)
        End Sub

        Private Sub DelSortInAllHeader()
            For i As Integer = 0 To _Control.Columns.Count - 1
                DelSortInHeader(i)
            Next i
        End Sub

        Private Sub DelSortInHeader(ByVal index As Integer)
            Dim what2ins As String = _Control.Columns.Item(index).Text
            ' Strips both possible markers, so the call is harmless on a header that has none.
            what2ins = what2ins.Replace("[>] ", "")
            what2ins = what2ins.Replace("[<] ", "")
            _Control.Columns.Item(index).Text = what2ins
        End Sub

        Private Sub ShowSortInHeader(ByVal index As Integer)
            ' "[>] " marks ascending order and "[<] " marks descending order; DelSortInHeader
            ' removes exactly these prefixes.
            If _Comparer.Sorting = SortOrder.Ascending Then
                _Control.Columns.Item(index).Text = "[>] " & _Control.Columns.Item(index).Text
            Else
                _Control.Columns.Item(index).Text = "[<] " & _Control.Columns.Item(index).Text
            End If
        End Sub

        Private Function SortReverse(ByVal Sorting As SortOrder) As SortOrder
            Select Case Sorting
                Case SortOrder.Ascending
                    Return SortOrder.Descending
                Case SortOrder.Descending
                    Return SortOrder.Ascending
            End Select
        End Function

        Private Class ListViewComparer
            Implements IComparer

            ''' <summary>
            ''' Index into the item's sub-items, which matches the shown column index.
            ''' </summary>
            Public Column As Integer = 1
            Public Sorting As SortOrder
            Public ColumnType As Type

            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim itemX As Object = CType(x, ListViewItem).SubItems(Column).Text
                Dim itemY As Object = CType(y, ListViewItem).SubItems(Column).Text
                ' The type name picks how the displayed text is compared. Blank dates become
                ' Date.MinValue and blank numbers become negative infinity, so blanks come first
                ' in ascending order and last in descending order.
                Select Case ColumnType.Name.ToUpper
                    Case "DATETIME", "DATE"
                        itemX = If(CStr(itemX).Trim() = "", Date.MinValue, CDate(itemX))
                        itemY = If(CStr(itemY).Trim() = "", Date.MinValue, CDate(itemY))
                    Case "INTEGER", "DOUBLE", "INT16", "INT32", "INT64", "DECIMAL", "SINGLE"
                        itemX = If(CStr(itemX).Trim() = "", Double.NegativeInfinity, CDbl(itemX))
                        itemY = If(CStr(itemY).Trim() = "", Double.NegativeInfinity, CDbl(itemY))
                    Case Else
                        itemX = CStr(itemX)
                        itemY = CStr(itemY)
                End Select

                ' Equal values return 0; for the other two cases the sign is flipped when the
                ' order is descending.
                Select Case itemX
                    Case Is < itemY
                        Return CInt(IIf(Sorting = SortOrder.Ascending, -1, 1))
                    Case Is = itemY
                        Return 0
                    Case Is > itemY
                        Return CInt(IIf(Sorting = SortOrder.Ascending, 1, -1))
                End Select
            End Function

        End Class

#End Region

#Region " ContextMenu "
        Private _ColumnsType As Type()
        Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _Control.MouseUp

            If e.Button = MouseButtons.Right Then
                ' The popup is built from the XML menu on the first right-click and then reused.
                If _ContextMenu Is Nothing Then _ContextMenu = _XMLmenu.CreatePopupMenu()
                ' Mouse coordinates are relative to the list, so they are converted to screen
                ' coordinates for the popup.
                _ContextMenu.TrackPopup(sender.PointToScreen(New Point(e.X, e.Y)))
            End If
        End Sub

#End Region


        Private Sub MenuItemClick(ByVal sender As Object, ByVal Key As String) Handles _XMLmenu.MenuItemClick
            Select Case Key
                Case "mark.akt"
                    If _Control.SelectedItems.Count > 0 Then
                        ' The green mark lasts only until the next Set2Background, which runs on a
                        ' sort or on "unmark.all".
                        _Control.SelectedItems(0).BackColor = Color.LightGreen
                    End If
                Case "unmark.akt"
                    'not used
                Case "mark.different"
                    'not used
                Case "unmark.all"
                    Set2Background()
                Case "hide.akt"
                    If _Control.SelectedItems.Count > 0 Then
                        ' Removes the row from the list only; the DataTable is untouched and the
                        ' stripes are not recomputed.
                        _Control.Items.Remove(_Control.SelectedItems(0))
                    End If
                Case "show.all"
                    'not used
                Case "autosize"
                    'not used
                Case "grid"
                    _Control.GridLines = Not _Control.GridLines
                    ' The sender is the menu item, and its check mark is toggled late-bound to
                    ' follow the grid state.
                    sender.checked = Not sender.checked
                Case "export.clipboard"
                    Dim clip As New Lanlerix.Common.MyClipboard
                    clip.ToClipboard(_Control)
            End Select

        End Sub

#End Region
    End Class

End Namespace
