' Stand-in for the Crownwood Magic library (Crownwood.Magic.Menus): only what the program calls.
' MenuCommand is shown as a ToolStripMenuItem ("-" as a separator); MenuControl is a MenuStrip and
' PopupMenu shows a ContextMenuStrip. Clicking an item raises the command's Click with the command
' as sender.
Imports System.Windows.Forms
Imports Crownwood.Magic.Common

Namespace Crownwood.Magic.Menus

    Public Enum Animation
        Yes = 0
        No = 1
        System = 2
    End Enum

    Public Class MenuCommand
        Private ReadOnly _item As New ToolStripMenuItem
        Private _separator As ToolStripSeparator
        Private _imageList As ImageList
        Private _imageIndex As Integer = -1
        Private _visible As Boolean = True
        Private _menuCommands As MenuCommandCollection

        Public Event Click As EventHandler

        Public Sub New()
            AddHandler _item.Click, Sub(s, e) OnClick(EventArgs.Empty)
        End Sub

        Public Sub New(ByVal Text As String)
            Me.New()
            Me.Text = Text
        End Sub

        Public Sub New(ByVal Text As String, ByVal ClickHandler As EventHandler)
            Me.New(Text)
            AddHandler Click, ClickHandler
        End Sub

        Public Property Text() As String
            Get
                Return _item.Text
            End Get
            Set(ByVal value As String)
                _item.Text = value
            End Set
        End Property

        Public Property Tag() As Object

        Public Property Enabled() As Boolean
            Get
                Return _item.Enabled
            End Get
            Set(ByVal value As Boolean)
                _item.Enabled = value
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                ToolItem.Available = value
            End Set
        End Property

        Public Property ImageList() As ImageList
            Get
                Return _imageList
            End Get
            Set(ByVal value As ImageList)
                _imageList = value
                UpdateImage()
            End Set
        End Property

        Public Property ImageIndex() As Integer
            Get
                Return _imageIndex
            End Get
            Set(ByVal value As Integer)
                _imageIndex = value
                UpdateImage()
            End Set
        End Property

        ''' <summary>Sub-commands, shown as the item's drop-down.</summary>
        Public ReadOnly Property MenuCommands() As MenuCommandCollection
            Get
                If _menuCommands Is Nothing Then _menuCommands = New MenuCommandCollection(_item.DropDownItems)
                Return _menuCommands
            End Get
        End Property

        Public Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnClick(ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        ''' <summary>The item that shows this command in a menu strip.</summary>
        Friend ReadOnly Property ToolItem() As ToolStripItem
            Get
                If _item.Text = "-" Then
                    If _separator Is Nothing Then _separator = New ToolStripSeparator With {.Available = _visible}
                    Return _separator
                End If
                Return _item
            End Get
        End Property

        Private Sub UpdateImage()
            If _imageList IsNot Nothing AndAlso _imageIndex >= 0 AndAlso _imageIndex < _imageList.Images.Count Then
                _item.Image = _imageList.Images(_imageIndex)
            Else
                _item.Image = Nothing
            End If
        End Sub
    End Class

    Public Class MenuCommandCollection
        Implements IEnumerable

        Private ReadOnly _list As New List(Of MenuCommand)
        Private ReadOnly _items As ToolStripItemCollection

        Friend Sub New(ByVal Items As ToolStripItemCollection)
            _items = Items
        End Sub

        Public Function Add(ByVal Command As MenuCommand) As MenuCommand
            _list.Add(Command)
            _items.Add(Command.ToolItem)
            Return Command
        End Function

        Public Sub Remove(ByVal Command As MenuCommand)
            If _list.Remove(Command) Then _items.Remove(Command.ToolItem)
        End Sub

        Public Sub Clear()
            _list.Clear()
            _items.Clear()
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As MenuCommand
            Get
                Return _list(Index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    ''' <summary>The program's menu bar.</summary>
    Public Class MenuControl
        Inherits MenuStrip

        Private ReadOnly _menuCommands As MenuCommandCollection

        Public Sub New()
            _menuCommands = New MenuCommandCollection(Me.Items)
        End Sub

        Public ReadOnly Property MenuCommands() As MenuCommandCollection
            Get
                Return _menuCommands
            End Get
        End Property

        ''' <summary>
        ''' Style and AnimateStyle are only stored in this stub and change nothing on screen, unlike
        ''' Magic, where they choose the menu's look and how its popups animate.
        ''' </summary>
        Public Property Style() As VisualStyle = VisualStyle.IDE
        Public Property AnimateStyle() As Animation = Animation.System

        Public Sub ResetColors()
            ResetBackColor()
            ResetForeColor()
        End Sub
    End Class

    ''' <summary>A context menu: TrackPopup shows its commands at a screen point.</summary>
    Public Class PopupMenu
        Inherits System.ComponentModel.Component

        Private ReadOnly _strip As New ContextMenuStrip
        Private ReadOnly _menuCommands As MenuCommandCollection

        Public Sub New()
            _menuCommands = New MenuCommandCollection(_strip.Items)
        End Sub

        Public ReadOnly Property MenuCommands() As MenuCommandCollection
            Get
                Return _menuCommands
            End Get
        End Property

        ''' <summary>
        ''' As in MenuControl, Style and AnimateStyle are kept but never read, while in Magic they
        ''' set how the popup is drawn and animated.
        ''' </summary>
        Public Property Style() As VisualStyle = VisualStyle.IDE
        Public Property AnimateStyle() As Animation = Animation.System

        Public Property Font() As System.Drawing.Font
            Get
                Return _strip.Font
            End Get
            Set(ByVal value As System.Drawing.Font)
                _strip.Font = value
            End Set
        End Property

        Public Sub TrackPopup(ByVal ScreenPos As System.Drawing.Point)
            _strip.Show(ScreenPos)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _strip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
