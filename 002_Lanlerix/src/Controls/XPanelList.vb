' Stacks XPanel children vertically on a gradient background and keeps the stack closed up as
' panels are added, removed, expanded or collapsed. OnControlAdded places each new panel below the
' lowest tracked one, tags it with an increasing integer key and records it in m_ControlList,
' which every other method walks in key order. It also subscribes the list to the panel's expand
' and collapse events, whose handlers shift every panel lying below the sender. OnPaint re-applies
' widths and tops from that order on each paint, so the final stacking follows the order panels
' were added.
#Region " Imports "

Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

#End Region

Namespace Controls

Public Class XPanelList

#Region " Const "

    ''' <summary>
    ''' Pixel spacing: 8 above the first panel, 6 on each side, 8 between panels.
    ''' </summary>
    Private Const c_InitialVerticalSpacing As Integer = 8
    Private Const c_HorizontalSpacing As Integer = 6
    Private Const c_VerticalSpacing As Integer = 8
    ''' <summary>
    ''' The default colors are the same values the DefaultValue attributes below give in decimal,
    ''' 123,162,239 and 99,117,222.
    ''' </summary>
    Private Shared ReadOnly c_LightBackColor As Color = Color.FromArgb(&H7B, &HA2, &HEF)
    Private Shared ReadOnly c_DarkBackColor As Color = Color.FromArgb(&H63, &H75, &HDE)

#End Region

#Region " Variables "

    Private m_BgColorLight As Color = c_LightBackColor
    Private m_BgColorDark As Color = c_DarkBackColor
    ''' <summary>
    ''' Orders two panels by Top, returning 0 when their tops are equal.
    ''' </summary>
    Private Class xpanelComparer
        Implements System.Collections.IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
            Implements IComparer.Compare

            Dim px As XPanel = CType(x, XPanel)
            Dim py As XPanel = CType(y, XPanel)

            Dim returnVal As Integer = 0
            If px.Top < py.Top Then
                returnVal = -1
            End If
            If px.Top > py.Top Then
                returnVal = 1
            End If

            Return returnVal
        End Function
    End Class
    Private m_xpanelComparer As xpanelComparer
    ''' <summary>
    ''' Keys are the integer tags assigned in OnControlAdded, so enumeration follows the order
    ''' panels were added.
    ''' </summary>
    Private m_ControlList As New SortedList(m_xpanelComparer)
    ''' <summary>
    ''' Next key to hand out; it only grows, so a removed panel's key is not handed out again.
    ''' </summary>
    Private m_NextControlKey As Integer = 0

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        SetStyle(ControlStyles.DoubleBuffer, True)
        ' Resizing does not repaint by itself; the SizeChanged handler invalidates instead.
        SetStyle(ControlStyles.ResizeRedraw, False)
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

#Region " BackColor propertes "

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "123,162,239"), System.ComponentModel.Category("Appearance"), System.ComponentModel.Description("Jasny kolor tła.")> _
    Public Property BackColorLight() As Color
        Get
            Return m_BgColorLight
        End Get
        Set(ByVal Value As Color)
            m_BgColorLight = Value
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "99,117,222"), System.ComponentModel.Category("Appearance"), System.ComponentModel.Description("Ciemny kolor tła.")> _
    Public Property BackColorDark() As Color
        Get
            Return m_BgColorDark
        End Get
        Set(ByVal Value As Color)
            m_BgColorDark = Value
            Invalidate()
        End Set
    End Property

#End Region

#Region " Controls and events "

    Private Sub xpanelList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        BackColor = m_BgColorDark
        ' Keeps the next key at or above the number of tracked panels so a new key does not
        ' collide with an existing one.
        m_NextControlKey = Math.Max(m_NextControlKey, m_ControlList.Count)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim ctl As Control 
        Dim ctlEnum As IDictionaryEnumerator = m_ControlList.GetEnumerator
        Dim nTop As Integer = c_InitialVerticalSpacing
        ' With a vertical scrollbar the scroll offset, zero or negative, shifts the whole stack so
        ' it scrolls with the content.
        If Me.VScroll Then nTop += Me.AutoScrollPosition.Y
        While ctlEnum.MoveNext
            ctl = CType(ctlEnum.Value, Control)
            ' Width leaves 12 pixels, plus 18 for the scrollbar when shown; tops are laid out in
            ' sequence, e.g. heights 100 and 50 give tops 8 and 116.
            ctl.Width = Me.Width - 12 - IIf(Me.VScroll, 18, 0)
            ctl.Top = nTop
            nTop += (ctl.Height + c_VerticalSpacing)
        End While
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        Dim r As New Rectangle(0, Me.AutoScrollPosition.Y, Me.Width, Me.Height)
        ' Gradient over the scrollable display area, light at the top-left to dark at the
        ' bottom-right.
        Using lgb As New LinearGradientBrush(DisplayRectangle, m_BgColorLight, m_BgColorDark, LinearGradientMode.ForwardDiagonal)
            pevent.Graphics.FillRectangle(lgb, DisplayRectangle)
        End Using
        Dim img As ImageUtility
        Dim pt As Point

        If BackgroundImage IsNot Nothing Then

            ' The background image is pinned to the bottom-right corner with a 2-pixel margin and
            ' drawn once, not tiled.
            pt = New Point(Width - BackgroundImage.Width - 2, _
                           Height - BackgroundImage.Height - 2)

            img = New ImageUtility(System.Reflection.Assembly.GetExecutingAssembly())
            Using bgImg As Image = img.MakeTransparent(BackgroundImage)
                pevent.Graphics.DrawImage(bgImg, pt)
            End Using
        End If
    End Sub

    Private Sub xpanelList_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.SizeChanged
        Invalidate()
    End Sub

    ''' <summary>
    ''' True when CtlType is CtlType1 or one of its three nearest base types is; the Catch covers
    ''' shorter chains, where BaseType becomes Nothing. A class derived from XPanel matches at the
    ''' first base level.
    ''' </summary>
    Private Function TestType(ByVal CtlType As Type, ByVal CtlType1 As Type) As Boolean
        Try
            If CtlType Is CtlType1 Then Return True
            If CtlType.BaseType Is CtlType1 Then Return True
            If CtlType.BaseType.BaseType Is CtlType1 Then Return True
            If CtlType.BaseType.BaseType.BaseType Is CtlType1 Then Return True
        Catch
        End Try

        Return False
    End Function


    Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
        MyBase.OnControlAdded(e)

        ' Controls of other types are left where they were placed and are not tracked.
        If TestType(e.Control.GetType, GetType(XPanel)) Then
            e.Control.Left = c_HorizontalSpacing
            e.Control.Width = Me.Width - (2 * c_HorizontalSpacing)
            ' Computed before the new panel enters m_ControlList, so its own bounds do not count.
            e.Control.Top = GetNextTopPosition()
            e.Control.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

            'add handlers for the xpane's events
            With CType(e.Control, XPanel)
                AddHandler .XpanelCollapsed, AddressOf ControlCollapsed
                AddHandler .XpanelExpanded, AddressOf ControlExpanded
                AddHandler .XpanelCollapsing, AddressOf ControlCollapsing
                AddHandler .XpanelExpanding, AddressOf ControlExpanding
            End With

            ' Tag is overwritten with the key; OnControlRemoved finds the entry again through this
            ' Tag, so it must stay unchanged.
            e.Control.Tag = m_NextControlKey
            m_NextControlKey += 1
            m_ControlList.Add(e.Control.Tag, e.Control)
        End If
    End Sub

    Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
        MyBase.OnControlRemoved(e)

        Dim nextControl As Control
        ' Walks panels in key order and moves each one lying below the removed panel up into the
        ' previous slot, e.g. removed at 8 with others at 100 and 200 moves them to 8 and 100.
        Dim lastBottom As Integer = e.Control.Top
        Dim nextTop As Integer = 0
        If TestType(e.Control.GetType, GetType(XPanel)) Then
            Dim ctlEnum As IDictionaryEnumerator = m_ControlList.GetEnumerator
            While ctlEnum.MoveNext
                nextControl = CType(ctlEnum.Value, Control)
                If nextControl.Top > lastBottom Then
                    nextTop = lastBottom
                    lastBottom = nextControl.Top
                    nextControl.Top = nextTop
                End If
            End While

            With CType(e.Control, XPanel)
                RemoveHandler .XpanelCollapsed, AddressOf ControlCollapsed
                RemoveHandler .XpanelExpanded, AddressOf ControlExpanded
                RemoveHandler .XpanelCollapsing, AddressOf ControlCollapsing
                RemoveHandler .XpanelExpanding, AddressOf ControlExpanding
            End With

            ' Handlers are detached first, so a removed panel no longer shifts the others.
            m_ControlList.Remove(e.Control.Tag)
        End If
    End Sub

    Private Function GetNextTopPosition() As Integer
        ' Result is the lowest bottom among tracked panels plus spacing, e.g. one panel at top 8
        ' with height 92 gives 100+8=108; with no panels the first goes at 8 with no extra
        ' spacing.
        Dim i As Integer = c_InitialVerticalSpacing 
        Dim lastI As Integer = 0
        Dim ctl As Control
        Dim ctlEnum As IDictionaryEnumerator = m_ControlList.GetEnumerator

        While ctlEnum.MoveNext
            ctl = CType(ctlEnum.Value, Control)
            lastI = ctl.Top + ctl.Height
            If (lastI > i) Then i = lastI
        End While
        If i <> c_InitialVerticalSpacing Then i += c_VerticalSpacing 
        Return i
    End Function

    ''' <summary>
    ''' Clamps a color component into 0..255, e.g. -5 becomes 0 and 300 becomes 255.
    ''' </summary>
    Private Function FixRGB(ByVal RGBValue As Integer) As Integer
        If (RGBValue >= 0 And RGBValue <= 255) Then
            Return RGBValue
        Else
            If RGBValue < 0 Then
                Return 0
            Else
                Return 255
            End If
        End If
    End Function
#End Region

#Region " Xpanel event handlers "
    ''' <summary>
    ''' Moves every panel lying below the sender down by delta, following the sender's growth step
    ''' by step.
    ''' </summary>
    Public Sub ControlExpanding(ByVal x As XPanel, ByVal delta As Integer)
        Dim nextControl As Control
        Dim ctlEnum As IDictionaryEnumerator = m_ControlList.GetEnumerator
        While ctlEnum.MoveNext
            nextControl = CType(ctlEnum.Value, Control)
            If nextControl.Top > x.Top Then nextControl.Top += delta
        End While
    End Sub
    ''' <summary>
    ''' Moves every panel lying below the sender up by delta as it shrinks.
    ''' </summary>
    Public Sub ControlCollapsing(ByVal x As XPanel, ByVal delta As Integer)
        Dim nextControl As Control
        Dim ctlEnum As IDictionaryEnumerator = m_ControlList.GetEnumerator
        While ctlEnum.MoveNext
            nextControl = CType(ctlEnum.Value, Control)
            If nextControl.Top > x.Top Then nextControl.Top -= delta
        End While
    End Sub
    Public Sub ControlExpanded(ByVal x As XPanel)
        Dim nextControl As Control
        Dim ctlEnum As IDictionaryEnumerator = m_ControlList.GetEnumerator
        While ctlEnum.MoveNext
            nextControl = CType(ctlEnum.Value, Control)
            ' Moves lower panels down by the full difference between the sender's expanded and
            ' caption heights.
            If nextControl.Top > x.Top Then nextControl.Top += (x.ExpandedHeight - x.CaptionHeight)
        End While
    End Sub
    Public Sub ControlCollapsed(ByVal x As XPanel)
        Dim nextControl As Control
        Dim ctlEnum As IDictionaryEnumerator = m_ControlList.GetEnumerator
        While ctlEnum.MoveNext
            nextControl = CType(ctlEnum.Value, Control)
            ' Moves lower panels up by the same difference that ControlExpanded adds.
            If nextControl.Top > x.Top Then nextControl.Top -= (x.ExpandedHeight - x.CaptionHeight)
        End While
    End Sub

    Public Sub ExpandAll()
        Dim nextControl As XPanel
        Dim ctlEnum As IDictionaryEnumerator = m_ControlList.GetEnumerator
        While ctlEnum.MoveNext
            ' The cast holds because OnControlAdded puts only XPanel-based controls into the list.
            nextControl = CType(ctlEnum.Value, XPanel)
            nextControl.Expand()
        End While
    End Sub

    Public Sub CollapseAll()
        Dim nextControl As XPanel
        Dim ctlEnum As IDictionaryEnumerator = m_ControlList.GetEnumerator
        While ctlEnum.MoveNext
            nextControl = CType(ctlEnum.Value, XPanel)
            nextControl.Collapse()
        End While
    End Sub

#End Region

End Class

End Namespace
