' Stand-in for the Crownwood Magic library (Crownwood.Magic.Docking): only what the program calls.
' DockingManager docks each content's control at an edge of the host form, each new content inside
' those docked before it, and keeps the InnerControl filling the space that is left.
Imports System.Windows.Forms
Imports Crownwood.Magic.Common

Namespace Crownwood.Magic.Docking

    Public Enum State
        Floating = 0
        DockTop = 1
        DockBottom = 2
        DockLeft = 3
        DockRight = 4
    End Enum

    Public Class Content
        Public Sub New(ByVal Control As System.Windows.Forms.Control, ByVal Title As String)
            Me.Control = Control
            Me.Title = Title
        End Sub

        Public ReadOnly Property Control() As System.Windows.Forms.Control
        Public Property Title() As String
        Public Property CaptionBar() As Boolean = True
        Public Property CloseButton() As Boolean = True
        Public Property DisplaySize() As System.Drawing.Size = New System.Drawing.Size(150, 150)
    End Class

    Public Class ContentCollection
        Implements IEnumerable

        Private ReadOnly _list As New List(Of Content)

        Public Function Add(ByVal Control As System.Windows.Forms.Control, ByVal Title As String) As Content
            Dim c As New Content(Control, Title)
            _list.Add(c)
            Return c
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Content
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

    Public Class DockingManager
        Private ReadOnly _container As ContainerControl
        Private ReadOnly _contents As New ContentCollection
        Private _inner As System.Windows.Forms.Control

        ''' <summary>Raised for tab controls made to group contents; this stand-in docks each content alone.</summary>
        Public Event TabControlCreated(ByVal tabCtrl As Crownwood.Magic.Controls.TabControl)

        Public Sub New(ByVal Container As ContainerControl, ByVal Style As VisualStyle)
            _container = Container
            Me.Style = Style
        End Sub

        Public ReadOnly Property Style() As VisualStyle
        Public Property ResizeBarColor() As System.Drawing.Color

        Public ReadOnly Property Contents() As ContentCollection
            Get
                Return _contents
            End Get
        End Property

        ''' <summary>The control that fills the space inside the docked contents.</summary>
        Public Property InnerControl() As System.Windows.Forms.Control
            Get
                Return _inner
            End Get
            Set(ByVal value As System.Windows.Forms.Control)
                _inner = value
                If _inner IsNot Nothing Then _inner.BringToFront()
            End Set
        End Property

        Public Sub AddContentWithState(ByVal c As Content, ByVal NewState As State)
            Dim ctl As System.Windows.Forms.Control = c.Control
            Select Case NewState
                Case State.DockTop, State.DockBottom
                    ctl.Dock = If(NewState = State.DockTop, DockStyle.Top, DockStyle.Bottom)
                    ctl.Height = c.DisplaySize.Height
                Case State.DockLeft, State.DockRight
                    ctl.Dock = If(NewState = State.DockLeft, DockStyle.Left, DockStyle.Right)
                    ctl.Width = c.DisplaySize.Width
                Case Else
                    ctl.Dock = DockStyle.None
                    ctl.Size = c.DisplaySize
            End Select
            If ctl.Parent IsNot _container Then _container.Controls.Add(ctl)
            ' Docking runs from the back of the z-order: the newest content sits inside the older
            ' ones, and the inner control in front of all.
            ctl.BringToFront()
            If _inner IsNot Nothing Then _inner.BringToFront()
            ctl.Visible = True
        End Sub
    End Class

End Namespace
