' Builds a Crownwood Magic menu bar or popup menu from an XML file, in which each menu is a
' "section" element, found by its name in the section's second column, that holds a count and
' nested "item" rows. CreateMenu and CreatePopupMenu both run the same loop: they ask GetMenuCount
' for the number of rows, then fetch each row by position through GetMenuItem, GetItem and
' GetItems. Every lookup reloads the file into a new DataSet. Items with a command are wired to
' OnMenuItemClick, which re-raises the click as MenuItemClick carrying the command string.
Imports System.Data.OleDb
Imports Crownwood.Magic.Menus
Imports Crownwood.Magic.Common
Imports Lanlerix.Common.Xml
Imports System
Imports System.Data
Imports System.Windows.Forms

Namespace Controls.Common
    Public Class XMLMagicMenu
        Private _xml As Lanlerix.Common.Xml.IniFileReader
        Private _XMLFileName As String
        Private _MenuName As String
        Private _MenuImageList As System.Windows.Forms.ImageList

        ''' <summary>
        ''' Command is the item's Tag, so only items whose XML row has a non-empty command ever
        ''' raise this event.
        ''' </summary>
        Public Event MenuItemClick(ByVal sender As Object, ByVal Command As String)

#Region " XMLMenuItem "
        ''' <summary>
        ''' One XML item row: ID is the key that children point at through Parent, and a Parent of 0
        ''' places the item at the top level.
        ''' </summary>
        Private Structure XMLMenuItem
            Dim ID As Long
            Dim Text As String
            Dim Command As String
            Dim Parent As Integer
            Dim ImageIndex As Integer
        End Structure

#End Region

#Region "Constructs - Destruct"
        ''' <summary>
        ''' The relative name "menu.xml" is passed unchanged to DataSet.ReadXml, so it resolves
        ''' against the process's current directory.
        ''' </summary>
        Sub New(ByVal MenuName As String)
            Me.New("menu.xml", MenuName)
        End Sub
        Sub New(ByVal XMlFileName As String, ByVal MenuName As String)
            _MenuName = MenuName
            _XMLFileName = XMlFileName
            _xml = New Lanlerix.Common.Xml.IniFileReader(XMlFileName, True)
        End Sub
        ''' <summary>
        ''' Without this overload _MenuImageList stays Nothing, and every item's ImageIndex then has
        ''' no images to index.
        ''' </summary>
        Sub New(ByVal XMlFileName As String, ByVal MenuName As String, ByVal MenuImageList As System.Windows.Forms.ImageList)
            Me.New(XMlFileName, MenuName)
            _MenuImageList = MenuImageList
        End Sub

        Public Sub Close()
            _xml = Nothing
        End Sub

#End Region

#Region "Public"
        Public Function CreateMenu() As MenuControl
            Return pCreateMenu()
        End Function
        Public Function CreatePopupMenu() As PopupMenu
            Return pCreatePopupMenu()
        End Function
#End Region

#Region "private"
        Private Function pCreateMenu() As MenuControl
            Dim tMenu As New MenuControl
            Dim mCount As Integer = GetMenuCount()
            With tMenu
                .Style = VisualStyle.IDE
                .AnimateStyle = Animation.System
                .ResetColors()
                .Font = CType(System.Windows.Forms.SystemInformation.MenuFont, System.Drawing.Font)
            End With

            Dim menuItems As New Collection
            Dim i As Integer
            For i = 1 To mCount
                Dim item As New MenuCommand
                Dim it As XMLMenuItem = GetMenuItem(i - 1)
                ' Keys are "K" plus the ID, e.g. ID 7 gives "K7". A repeated ID within one menu
                ' makes Collection.Add throw.
                menuItems.Add(item, "K" & it.ID, Nothing, Nothing)
                With item
                    .Text = it.Text
                    .ImageList = _MenuImageList
                    .ImageIndex = it.ImageIndex
                    If it.Command <> "" Then
                        .Tag = it.Command
                        AddHandler item.Click, AddressOf OnMenuItemClick
                    End If
                End With

                ' A child is attached by looking up its parent among items already added, so a
                ' parent row must come before its children. For example, a row with p=3 goes under
                ' the item stored as "K3".
                If it.Parent = 0 Then
                    tMenu.MenuCommands.Add(item)
                Else
                    menuItems("K" & it.Parent).MenuCommands().Add(item)
                End If

            Next

            tMenu.Dock = DockStyle.Top
            pCreateMenu = tMenu
        End Function
        ''' <summary>
        ''' Same loop as pCreateMenu, but it skips ResetColors and docking because a popup is shown
        ''' on demand rather than placed on a form.
        ''' </summary>
        Private Function pCreatePopupMenu() As PopupMenu
            Dim tMenu As New PopupMenu
            Dim mCount As Integer = GetMenuCount()
            With tMenu
                .Style = VisualStyle.IDE
                .AnimateStyle = Animation.System
                .Font = CType(System.Windows.Forms.SystemInformation.MenuFont, System.Drawing.Font)
            End With

            Dim menuItems As New Collection
            Dim i As Integer
            For i = 1 To mCount
                Dim item As New MenuCommand
                Dim it As XMLMenuItem = GetMenuItem(i - 1)
                menuItems.Add(item, "K" & it.ID, Nothing, Nothing)
                With item
                    .Text = it.Text
                    .ImageList = _MenuImageList
                    .ImageIndex = it.ImageIndex
                    If it.Command <> "" Then
                        .Tag = it.Command
                        AddHandler item.Click, AddressOf OnMenuItemClick
                    End If
                End With

                If it.Parent = 0 Then
                    tMenu.MenuCommands.Add(item)
                Else
                    menuItems("K" & it.Parent).MenuCommands().Add(item)
                End If

            Next

            pCreatePopupMenu = tMenu
        End Function

        Private Sub OnMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' sender is late-bound here; Tag holds the command string set during menu building.
            RaiseEvent MenuItemClick(sender, sender.tag)
        End Sub

        Private Function GetMenuCount() As Integer
            ' Column 2 of the matching section row holds the item count as text, and it is
            ' converted to Integer on return.
            Return GetHeaderItem(_MenuName, 2)
        End Function
        Private Function GetMenuItem(ByVal Index As Integer) As XMLMenuItem
            Dim MenuItemRow As DataRow = GetItem(_MenuName, Index)
            Dim MenuItem As XMLMenuItem
            With MenuItem
                ' Column names are case-sensitive lookups into the item row: "id", "t", "C", "i"
                ' and "p".
                .ID = MenuItemRow("id")
                .Text = MenuItemRow("t")
                .Command = MenuItemRow("C")
                .ImageIndex = MenuItemRow("i")
                .Parent = MenuItemRow("p")
            End With

            Return MenuItem

        End Function

        ''' <summary>
        ''' Re-reads the whole file on each call and returns the first section whose column 1 equals
        ''' FormName, or Nothing when none matches.
        ''' </summary>
        Private Function GetHeaderItem(ByVal FormName As String, ByVal Index As Integer) As String
            Dim ds As New DataSet
            ds.ReadXml(_XMLFileName)
            Dim i As Integer
            For i = 0 To ds.Tables("section").Rows.Count - 1
                If ds.Tables("section").Rows(i)(1).ToString() = FormName Then
                    Return ds.Tables("section").Rows(i)(Index).ToString()
                End If
            Next

            Return Nothing
        End Function
        Private Function GetItems(ByVal FormName As String) As DataRow()
            Dim ds As New DataSet
            ds.ReadXml(_XMLFileName)

            Dim i As Integer
            For i = 0 To ds.Tables("section").Rows.Count - 1
                If ds.Tables("section").Rows(i)(1).ToString() = FormName Then
                    ' ReadXml infers a relation named "section_item" from item elements nested
                    ' inside section elements, so this returns that section's items in file order.
                    Return ds.Tables("section").Rows(i).GetChildRows("section_item")
                End If
            Next

            Return Nothing
        End Function
        ''' <summary>
        ''' Indeks is a zero-based position among the section's child rows; pCreateMenu passes i - 1
        ''' for a 1-based loop.
        ''' </summary>
        Private Function GetItem(ByVal FormName As String, ByVal Indeks As Integer) As DataRow
            Return GetItems(FormName)(Indeks)
        End Function

#End Region


    End Class
End Namespace
