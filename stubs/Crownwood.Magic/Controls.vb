' Stand-in for the Crownwood Magic library (Crownwood.Magic.Controls): only what the program calls.
' TabControl holds each page's control (e.g. a form) directly among its own Controls, shows only the
' selected one, lists the pages in a header strip, and raises SelectionChanged and ClosePressed.
Imports System.Windows.Forms
Imports Crownwood.Magic.Common

Namespace Crownwood.Magic.Controls

    Public Class TabPage
        Private _title As String
        Friend Owner As TabControl
        Friend ReadOnly Button As New ToolStripButton

        Public Sub New(ByVal Title As String, ByVal Control As System.Windows.Forms.Control)
            Me.Title = Title
            Me.Control = Control
            AddHandler Button.Click, Sub(s, e) Selected = True
        End Sub

        Public Property Title() As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = value
                Button.Text = value
            End Set
        End Property

        Public ReadOnly Property Control() As System.Windows.Forms.Control
        Public Property Tag() As Object

        Public Property Selected() As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedTab Is Me
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Owner IsNot Nothing Then Owner.SelectedTab = Me
            End Set
        End Property
    End Class

    Public Class TabPageCollection
        Implements IEnumerable

        Private ReadOnly _owner As TabControl
        Private ReadOnly _list As New List(Of TabPage)

        Friend Sub New(ByVal Owner As TabControl)
            _owner = Owner
        End Sub

        Public Function Add(ByVal Page As TabPage) As TabPage
            _list.Add(Page)
            _owner.PageAdded(Page)
            Return Page
        End Function

        Public Sub Remove(ByVal Page As TabPage)
            Dim index As Integer = _list.IndexOf(Page)
            If index < 0 Then Exit Sub
            _list.RemoveAt(index)
            _owner.PageRemoved(Page, index)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As TabPage
            Get
                Return _list(Index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Function IndexOf(ByVal Page As TabPage) As Integer
            Return _list.IndexOf(Page)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class TabControl
        Inherits System.Windows.Forms.Control

        Public Enum VisualAppearance
            MultiDocument = 0
            MultiForm = 1
            MultiBox = 2
        End Enum

        Private ReadOnly _header As New ToolStrip
        Private ReadOnly _closeButton As New ToolStripButton("×")
        Private ReadOnly _pages As TabPageCollection
        Private _selected As TabPage
        Private _appearance As VisualAppearance = VisualAppearance.MultiForm

        Public Event SelectionChanged As EventHandler
        Public Event ClosePressed As EventHandler

        Public Sub New()
            _pages = New TabPageCollection(Me)
            _header.GripStyle = ToolStripGripStyle.Hidden
            _header.Dock = DockStyle.Top
            _closeButton.Alignment = ToolStripItemAlignment.Right
            _closeButton.Visible = False
            AddHandler _closeButton.Click, Sub(s, e) RaiseEvent ClosePressed(Me, EventArgs.Empty)
            _header.Items.Add(_closeButton)
            Controls.Add(_header)
        End Sub

        Public ReadOnly Property TabPages() As TabPageCollection
            Get
                Return _pages
            End Get
        End Property

        ''' <summary>
        ''' In this stub, Style and IDEPixelBorder are only stored and change nothing on screen,
        ''' whereas in the Crownwood Magic library they choose how the tabs are drawn and whether a
        ''' thin border is drawn around the control.
        ''' </summary>
        Public Property Style() As VisualStyle = VisualStyle.IDE
        Public Property IDEPixelBorder() As Boolean

        ''' <summary>MultiDocument shows a close button that raises ClosePressed.</summary>
        Public Property Appearance() As VisualAppearance
            Get
                Return _appearance
            End Get
            Set(ByVal value As VisualAppearance)
                _appearance = value
                _closeButton.Visible = value = VisualAppearance.MultiDocument
            End Set
        End Property

        ''' <summary>The page titles sit above the pages when True, below them when False.</summary>
        Public Property PositionTop() As Boolean
            Get
                Return _header.Dock = DockStyle.Top
            End Get
            Set(ByVal value As Boolean)
                _header.Dock = If(value, DockStyle.Top, DockStyle.Bottom)
            End Set
        End Property

        Public Property SelectedTab() As TabPage
            Get
                Return _selected
            End Get
            Set(ByVal value As TabPage)
                If value Is _selected Then Exit Property
                If value IsNot Nothing AndAlso _pages.IndexOf(value) < 0 Then Exit Property
                SelectPage(value)
                RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SelectedIndex() As Integer
            Get
                Return _pages.IndexOf(_selected)
            End Get
            Set(ByVal value As Integer)
                SelectedTab = If(value >= 0 AndAlso value < _pages.Count, _pages(value), Nothing)
            End Set
        End Property

        Private Sub SelectPage(ByVal Page As TabPage)
            If _selected IsNot Nothing Then
                _selected.Button.Checked = False
                If _selected.Control IsNot Nothing Then _selected.Control.Visible = False
            End If
            _selected = Page
            If Page IsNot Nothing Then
                Page.Button.Checked = True
                If Page.Control IsNot Nothing Then
                    Page.Control.Visible = True
                    Page.Control.BringToFront()
                End If
            End If
        End Sub

        Friend Sub PageAdded(ByVal Page As TabPage)
            Page.Owner = Me
            _header.Items.Insert(_header.Items.Count - 1, Page.Button)
            Dim c As System.Windows.Forms.Control = Page.Control
            If c IsNot Nothing Then
                If TypeOf c Is Form Then
                    With DirectCast(c, Form)
                        .TopLevel = False
                        .FormBorderStyle = FormBorderStyle.None
                    End With
                End If
                c.Dock = DockStyle.Fill
                c.Visible = False
                Controls.Add(c)
                c.BringToFront()
            End If
            If _selected Is Nothing Then SelectedTab = Page
        End Sub

        Friend Sub PageRemoved(ByVal Page As TabPage, ByVal Index As Integer)
            _header.Items.Remove(Page.Button)
            If Page.Control IsNot Nothing Then Controls.Remove(Page.Control)
            Page.Owner = Nothing
            If Page Is _selected Then
                _selected = Nothing
                Dim nextPage As TabPage = Nothing
                If _pages.Count > 0 Then nextPage = _pages(Math.Min(Index, _pages.Count - 1))
                SelectPage(nextPage)
                RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            End If
        End Sub
    End Class

End Namespace
