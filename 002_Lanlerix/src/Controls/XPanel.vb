' Draws a collapsible panel with a rounded gradient caption (optional icon, text and a
' chevron-in-circle toggle) over a diagonal gradient body with an optional watermark, and lets the
' user fold it down to just its caption. A left click on the caption, AutoExpand/AutoCollapse on
' mouse enter/leave, or the public Expand and Collapse methods all go through ChangeHeight, which
' sets m_GroupState to Expanding or Collapsing. With animation on, Timer1_Tick then steps the
' height and alpha of the pane colours and child controls until it reaches the target; otherwise
' QuickToggle jumps straight there. Each path ends by setting m_Expanded, returning m_GroupState
' to Standby and raising XpanelExpanded or XpanelCollapsed. m_ControlHeight holds the height to
' restore on expand and is refreshed at the start of every collapse.
#Region "Imports"
Imports System.Drawing.Drawing2D
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.Drawing.Imaging
Imports System.Data.SqlTypes
Imports System.Timers
Imports System.Drawing.Text
#End Region

Namespace Controls
Partial Public Class XPanel

#Region "Publiczne typy zmiennej liczącej"
    ''' <summary>
    ''' Stored and exposed through CaptionStyle; OnPaint draws the caption through
    ''' DrawNormalStyleCaption for either value.
    ''' </summary>
    Public Enum CaptionStyleEnum
        Normal
        Flat
    End Enum
#End Region

#Region "Typy wyliczeniowe"
    ''' <summary>
    ''' Animation phase kept in m_GroupState: Expanding or Collapsing while Timer1 runs, Standby
    ''' otherwise, and new toggles are accepted only in Standby.
    ''' </summary>
    Public Enum GroupState
        Expanding
        Collapsing
        Standby
    End Enum
#End Region

#Region "Delegaty"
    Public Delegate Sub XpanelCollapsedHandler(ByVal x As XPanel)
    ''' <summary>
    ''' delta is the number of pixels the height changed on that tick; on the final tick it is the
    ''' size of the last, clamped step.
    ''' </summary>
    Public Delegate Sub XpanelCollapsingHandler(ByVal x As XPanel, ByVal delta As Integer)
    Public Delegate Sub XpanelExpandedHandler(ByVal x As XPanel)
    Public Delegate Sub XpanelExpandingHandler(ByVal x As XPanel, ByVal delta As Integer)
#End Region

#Region "Prywatne stałe"
    ''' <summary>
    ''' Used twice: as the alpha added per animation tick and as the initial value of
    ''' m_ControlHeight.
    ''' </summary>
    Const m_ImageOffsetY As Integer = 10
#End Region

#Region "Prywatne zmienne"
    Friend imgFX As New ImageEffect
    Private m_CaptionHeight As Integer = 25
    ''' <summary>
    ''' Height restored on expand; ChangeHeight overwrites it with the current height each time a
    ''' collapse starts, and Xpanel_Load sets it when the panel starts collapsed.
    ''' </summary>
    Private m_ControlHeight As Integer = m_ImageOffsetY
    ''' <summary>
    ''' Pixels added to or removed from Height per tick; 0 means no animation has run yet, and the
    ''' first tick turns it into 1.
    ''' </summary>
    Private m_TransitionSizeDelta As Integer = 0
    ''' <summary>
    ''' Alpha applied to pane colours and children during animation, rising by 10 per tick from 10
    ''' up to 250.
    ''' </summary>
    Private m_TransitionAlphaChannel As Integer = 0
    ''' <summary>
    ''' Radius of the caption's rounded corners; 0 gives square corners because every AddArc call is
    ''' skipped.
    ''' </summary>
    Private m_CaptionCurveRadius As Integer = 7
    Private m_MinCaptionHeight As Integer = 25
    Private m_Expanded As Boolean = True
    Private m_IsCaptionHighlighted As Boolean = False
    Private m_PaneTopLeftColor As Color = Color.FromArgb(128, 200, 255)
    Private m_PaneBottomRightColor As Color = Color.FromArgb(214, 223, 247)
    Private m_PaneOutlineColor As Color = Color.White
    ''' <summary>
    ''' Starting Timer1 interval; each tick shortens the interval by a fifth of this value, and 0 or
    ''' less disables animation.
    ''' </summary>
    Private m_AnimationTime As Integer = 30
    Private m_Tooltip As New ToolTip()
    Private m_bCanToggle As Boolean = True
    Private m_bShowTooltips As Boolean = True
    Private m_bAnimated As Boolean = True
    Private m_AutoExpand As Boolean = False
    Private m_AutoCollapse As Boolean = False
    Private m_CaptionLeftColor As Color = Color.White
    Private m_CaptionRightColor As Color = Color.FromArgb(198, 210, 248)
    Private m_CaptionTextColor As Color = Color.FromArgb(33, 93, 198)
    Private m_CaptionTextHighlightColor As Color = Color.FromArgb(66, 142, 255)
    Private m_CaptionText As String = "Xpanel"
    Private m_CaptionFont As Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
    Private m_CaptionColor As Color = Color.FromArgb(198, 210, 248)
    Private m_HeaderImage As Image
    Private m_CaptionStyle As CaptionStyleEnum = CaptionStyleEnum.Normal
    Private m_TooltipText As String
    Private _BackgroundImage As Image
    ''' <summary>
    ''' Changed only by ChangeHeight, Timer1_Tick and QuickToggle; it gates OnMouseDown, Expand and
    ''' Collapse.
    ''' </summary>
    Protected m_GroupState As GroupState = GroupState.Standby

    Private _WaterMarkSize As Integer = 1
    Private _ExpandAtStart As Boolean = True

#End Region

#Region "Konstruktor"

    ''' <summary>
    ''' Sets the double-buffered, user-painted, transparent-capable styles that OnPaint and
    ''' OnPaintBackground depend on; Xpanel_Load later replaces this BackColor with Transparent.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        MyBase.SetStyle(ControlStyles.ResizeRedraw, True)
        MyBase.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        MyBase.SetStyle(ControlStyles.UserPaint, True)
        MyBase.SetStyle(ControlStyles.DoubleBuffer, True)
        MyBase.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        MyBase.SetStyle(ControlStyles.ContainerControl, True)
        MyBase.BackColor = Color.FromArgb(214, 223, 247)
    End Sub

#End Region

#Region "Publiczne zdarzenia"
    Public Event XpanelCollapsing As XpanelCollapsingHandler
    Public Event XpanelCollapsed As XpanelCollapsedHandler
    ''' <summary>
    ''' Declared with the collapsing handler type, so subscribers receive the same (panel, delta)
    ''' pair as for XpanelCollapsing.
    ''' </summary>
    Public Event XpanelExpanding As XpanelCollapsingHandler
    Public Event XpanelExpanded As XpanelExpandedHandler

#End Region

#Region "Publiczne właściwości"

    <Category("Appearance")> _
    <Description("Obraz w tle.")> _
    Public Property WaterMark() As Image
        Get
            Return _BackgroundImage
        End Get
        Set(ByVal Value As Image)
            _BackgroundImage = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Appearance")> _
    <Description("Mnożnik wielkości obrazu w tle.")> _
    Public Property WaterMarkSize() As Integer
        Get
            Return _WaterMarkSize
        End Get
        Set(ByVal Value As Integer)
            _WaterMarkSize = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Caption")> _
    <Description("Określa kolor zakończenia wypełnień gradientowych nagłówka.")> _
    <DefaultValue(GetType(System.Drawing.Color), "198; 210; 248")> _
    Public Property CaptionRightColor() As Color
        Get
            Return m_CaptionRightColor
        End Get
        Set(ByVal Value As Color)
            m_CaptionRightColor = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Caption")> _
    <Description("Określa kolor początku wypełnienia gradientowego nagłówka.")> _
    <DefaultValue(GetType(System.Drawing.Color), "255;255;255")> _
    Public Property CaptionLeftColor() As Color
        Get
            Return m_CaptionLeftColor
        End Get
        Set(ByVal Value As Color)
            m_CaptionLeftColor = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Caption")> _
    <Description("Wysokość nagłówka.")> _
    <DefaultValue(25)> _
    Public Property CaptionHeight() As Integer
        Get
            Return m_CaptionHeight
        End Get
        Set(ByVal Value As Integer)
            RepositionChildControls(Value - m_CaptionHeight)
            m_CaptionHeight = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Caption")> _
    <Description("Tekst nagłówka.")> _
    <DefaultValue("Xpanel")> _
    <Localizable(True)> _
    Public Property CaptionText() As String
        Get
            Return m_CaptionText
        End Get
        Set(ByVal Value As String)
            m_CaptionText = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Appearance")> _
    <Description("Kolor ramki panelu.")> _
    <DefaultValue(GetType(System.Drawing.Color), "255, 255, 255")> _
    Public Property PaneOutlineColor() As Color
        Get
            Return m_PaneOutlineColor
        End Get
        Set(ByVal Value As Color)
            m_PaneOutlineColor = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Appearance")> _
    <Description("Górny lewy kolor gradientu dla panelu.")> _
    <DefaultValue(GetType(System.Drawing.Color), "128, 200, 255")> _
    Public Property PaneTopLeftColor() As Color
        Get
            Return m_PaneTopLeftColor
        End Get
        Set(ByVal Value As Color)
            m_PaneTopLeftColor = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Appearance")> _
    <Description("Dolny prawy kolor gradientu dla panelu.")> _
    <DefaultValue(GetType(System.Drawing.Color), "214, 223, 247")> _
    Public Property PaneBottomRightColor() As Color
        Get
            Return m_PaneBottomRightColor
        End Get
        Set(ByVal Value As Color)
            m_PaneBottomRightColor = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Caption")> _
    <Description("Kolor tekstu nagłówka.")> _
    <DefaultValue(GetType(System.Drawing.Color), "33,93,198")> _
    Public Property CaptionTextColor() As Color
        Get
            Return m_CaptionTextColor
        End Get
        Set(ByVal Value As Color)
            m_CaptionTextColor = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Caption")> _
    <Description("Kolor tekstu nagłówka w czasie najazdu myszką.")> _
    <DefaultValue(GetType(System.Drawing.Color), "66, 142, 255")> _
    Public Property CaptionTextHighlightColor() As Color
        Get
            Return m_CaptionTextHighlightColor
        End Get
        Set(ByVal Value As Color)
            m_CaptionTextHighlightColor = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Caption")> _
    <Description("Ikona wyświetlana w nagłówku.")> _
    <DefaultValue(GetType(System.Drawing.Image), "Nothing")> _
    Public Property Image() As Image
        Get
            Return m_HeaderImage
        End Get
        Set(ByVal Value As Image)
            ' Skips the repaint when the image is already Nothing and stays Nothing; any other
            ' assignment repaints.
            If (m_HeaderImage Is Nothing) And (Value Is Nothing) Then
                Exit Property
            End If
            m_HeaderImage = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Caption")> _
    <Description("Czcionka nagłówka.")> _
    Public Property CaptionFont() As Font
        Get
            Return m_CaptionFont
        End Get
        Set(ByVal Value As Font)
            m_CaptionFont = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Behavior")> _
    <Description("Czy użytkownik może rozwijać/zwijać panel.")> _
    Public Property CanToggle() As Boolean
        Get
            Return m_bCanToggle
        End Get
        Set(ByVal Value As Boolean)
            m_bCanToggle = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Behavior")> _
    <Description("Początkowy stan panelu.")> _
    Public Property ExpandAtLoad() As Boolean
        Get
            Return _ExpandAtStart
        End Get
        Set(ByVal Value As Boolean)
            _ExpandAtStart = Value
        End Set
    End Property

    <Category("Caption")> _
    <DefaultValue(GetType(CaptionStyleEnum), "CaptionStyleEnum.Normal")> _
    <Description("Caption Style.")> _
    Public Property CaptionStyle() As CaptionStyleEnum
        Get
            Return m_CaptionStyle
        End Get
        Set(ByVal Value As CaptionStyleEnum)
            m_CaptionStyle = Value
            MyBase.Invalidate()
        End Set
    End Property

    <Category("Behavior")> _
    <Description("Animacja zwijania/rozwijania.")> _
    <DefaultValue(GetType(Boolean), "True")> _
    Public Property Animated() As Boolean
        Get
            Return m_bAnimated
        End Get
        Set(ByVal Value As Boolean)
            m_bAnimated = Value
        End Set
    End Property

    <Category("Behavior")> _
    <Description("Automatyczne rozwijanie.")> _
    <DefaultValue(GetType(Boolean), "False")> _
    Public Property AutoExpand() As Boolean
        Get
            Return m_AutoExpand
        End Get
        Set(ByVal Value As Boolean)
            m_AutoExpand = Value
        End Set
    End Property

    <Category("Behavior")> _
    <Description("Automatyczne zwijanie.")> _
    <DefaultValue(GetType(Boolean), "False")> _
    Public Property AutoCollapse() As Boolean
        Get
            Return m_AutoCollapse
        End Get
        Set(ByVal Value As Boolean)
            m_AutoCollapse = Value
        End Set
    End Property

    <Category("Behavior")> _
    <Description("Show tooltips.")> _
    Public Property ShowTooltips() As Boolean
        Get
            Return m_bShowTooltips
        End Get
        Set(ByVal Value As Boolean)
            m_bShowTooltips = Value
            If m_bShowTooltips = False Then
                m_Tooltip.Active = False
            End If
        End Set
    End Property

    <Category("Behavior")> _
    <Description("Tooltip Text")> _
    Public Property TooltipText() As String
        Get
            Return m_TooltipText
        End Get
        Set(ByVal Value As String)
            ' Registers the text with the ToolTip right away, even while tooltips are switched
            ' off.
            m_TooltipText = Value
            m_Tooltip.SetToolTip(Me, m_TooltipText)
        End Set
    End Property

    <Browsable(False)> _
    <DesignOnly(True)> _
    <Description("Height of the control when expanded")> _
    Public Property ExpandedHeight() As Integer
        Get
            Return m_ControlHeight
        End Get
        Set(ByVal Value As Integer)
            m_ControlHeight = Value
        End Set
    End Property

    Public ReadOnly Property IsExpanded() As Boolean
        Get
            Return m_Expanded
        End Get
    End Property

#End Region

#Region "Zdarzenia i napisane procedury"

    ''' <summary>
    ''' Reapplies the constructor styles and then sets the panel's starting geometry and tooltip
    ''' timing.
    ''' </summary>
    Private Sub Xpanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyBase.SetStyle(ControlStyles.ResizeRedraw, True)
        MyBase.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        MyBase.SetStyle(ControlStyles.UserPaint, True)
        MyBase.SetStyle(ControlStyles.DoubleBuffer, True)
        MyBase.SetStyle(ControlStyles.ContainerControl, True)
        MyBase.SetStyle(ControlStyles.SupportsTransparentBackColor, True)

        ' Docked children are laid out below the caption band instead of under it.
        MyBase.DockPadding.Top = m_CaptionHeight
        MyBase.BackColor = Color.Transparent

        ' For a panel that should start collapsed, its designed height is kept as the height to
        ' expand to, and the panel shrinks to its caption.
        If Not _ExpandAtStart Then
            m_ControlHeight = MyBase.Height
            MyBase.Height = m_CaptionHeight
            m_Expanded = False
        End If

        m_Tooltip.AutoPopDelay = 2000
        m_Tooltip.InitialDelay = 500
        m_Tooltip.ReshowDelay = 300

        ' The tooltip is registered but left inactive; OnMouseMove switches it on only while the
        ' pointer is over the caption.
        If m_bShowTooltips = True Then
            m_Tooltip.SetToolTip(Me, m_TooltipText)
            m_Tooltip.Active = False
        End If
    End Sub

    ''' <summary>
    ''' Picks the caption text colour (highlight while hovered, GrayText when disabled) and draws
    ''' the caption; nothing is drawn when CaptionHeight is 0 or less.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Dim capColor As New Color
        If MyBase.Enabled Then
            If m_IsCaptionHighlighted Then
                capColor = m_CaptionTextHighlightColor
            Else
                capColor = m_CaptionTextColor
            End If
        Else
            capColor = SystemColors.GrayText
        End If

        If m_CaptionHeight > 0 Then
            DrawNormalStyleCaption(e.Graphics, capColor)
        End If
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(pevent)

        ' The body is painted only when some of it shows below the caption, so a collapsed panel
        ' gets no body fill.
        If MyBase.Height > CaptionHeight Then

            Dim rec As New Rectangle(0, CaptionHeight, MyBase.Width, MyBase.Height - CaptionHeight)

            ' The fill runs diagonally from PaneTopLeftColor to PaneBottomRightColor; both colours
            ' carry the alpha that the animation writes into them.
            Dim brush As New LinearGradientBrush(rec, m_PaneTopLeftColor, m_PaneBottomRightColor, LinearGradientMode.ForwardDiagonal)

            pevent.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            pevent.Graphics.FillRectangle(brush, rec)
            brush.Dispose()

            ' The watermark is drawn only in the expanded state, so it disappears as soon as a
            ' collapse is finished.
            If (_BackgroundImage Is Nothing = False) And (m_Expanded = True) Then
                Dim recImg As Rectangle
                Dim imgwidth As Integer
                Dim imgheight As Integer
                ' Scaled by the whole-number WaterMarkSize; for example, a 48x48 image with size 2
                ' is drawn at 96x96, its bottom-right corner 2 pixels in from the panel's
                ' bottom-right corner.
                imgwidth = _BackgroundImage.Width * _WaterMarkSize
                imgheight = _BackgroundImage.Height * _WaterMarkSize
                recImg = New Rectangle(MyBase.Width - imgwidth - 2, MyBase.Height - imgheight - 2, imgwidth, imgheight)
                ' The image returned by imgFX.Translucent is disposed by the Using block right
                ' after drawing, on every paint.
                Using waterImg As Image = imgFX.Translucent(_BackgroundImage, 0.2)
                    pevent.Graphics.DrawImage(waterImg, recImg)
                End Using
            End If
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        ' The caption hit area is every row from the top through CaptionHeight; the panel repaints
        ' on every move so the highlight follows the pointer.
        If e.Y <= CaptionHeight Then
            If m_bCanToggle Then
                Cursor.Current = Cursors.Hand
                m_IsCaptionHighlighted = True
            Else
                Cursor.Current = Cursors.Default
            End If

            If m_bShowTooltips = True Then
                m_Tooltip.Active = True
            End If
        Else
            Cursor.Current = Cursors.Default
            m_IsCaptionHighlighted = False
            m_Tooltip.Active = False
        End If
        MyBase.Invalidate()
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' Toggles only on a left click inside the caption while no animation is running, so clicks
        ' during a transition are ignored.
        If (e.Button = MouseButtons.Left) And (e.Y <= CaptionHeight) And (m_GroupState = GroupState.Standby) And (m_bCanToggle = True) Then
            ChangeHeight()
        End If
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        ' Expands when the pointer enters, but only if AutoExpand is on, toggling is allowed and
        ' the panel is collapsed.
        If (m_AutoExpand) And (m_bCanToggle) And (Not m_Expanded) Then
            Expand()
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        ' Clears the hover highlight left by OnMouseMove, since the pointer can leave without
        ' another move event over the caption.
        If m_IsCaptionHighlighted = True Then
            m_IsCaptionHighlighted = False
            Cursor.Current = Cursors.Default
            MyBase.Invalidate()
        End If
        If (m_AutoCollapse) And (m_bCanToggle) And (m_Expanded) Then
            Collapse()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the panel is already expanded or an animation is running.
    ''' </summary>
    Public Sub Expand()
        If (m_Expanded = False) And (m_GroupState = GroupState.Standby) Then
            ChangeHeight()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the panel is already collapsed or an animation is running.
    ''' </summary>
    Public Sub Collapse()
        If (m_Expanded = True) And (m_GroupState = GroupState.Standby) Then
            ChangeHeight()
        End If
    End Sub

    ''' <summary>
    ''' Sets the direction and then hands the actual resizing either to Timer1_Tick or to
    ''' QuickToggle.
    ''' </summary>
    Private Sub ChangeHeight()
        If m_Expanded = True Then
            ' The current height becomes the expanded height, so a panel resized by hand expands
            ' back to that size.
            m_ControlHeight = Me.Height
            m_GroupState = GroupState.Collapsing
        Else
            m_GroupState = GroupState.Expanding
        End If

        ' Animation runs only when Animated is on and m_AnimationTime is positive; otherwise the
        ' change happens at once.
        If (m_bAnimated = True) And (m_AnimationTime > 0) Then
            Timer1.Interval = m_AnimationTime
            Timer1.Enabled = True
        Else
            QuickToggle()
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped while the tick works and restarted at the end, so ticks cannot overlap.
    ''' After the final step the state is Standby, and one more tick stops the timer and resets the
    ''' step size.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If m_TransitionSizeDelta = 0 Then
            m_TransitionSizeDelta = 1
        End If

        ' The interval shrinks first and the step grows afterwards: with m_AnimationTime 30 the
        ' interval goes 24, 18, 12, 6 with a 1-pixel step, and after that the step goes 3, 5, 7
        ' and so on.
        If (Timer1.Interval > (m_AnimationTime / 5)) Then
            Timer1.Interval -= (m_AnimationTime / 5)
        Else
            m_TransitionSizeDelta += 2
        End If

        If m_TransitionAlphaChannel = 0 Then
            m_TransitionAlphaChannel = m_ImageOffsetY
        Else
            ' Alpha goes 10, 20 and so on up to 250 and then stops, because 250 plus 10 would pass
            ' 255.
            If m_TransitionAlphaChannel + m_ImageOffsetY < 255 Then
                m_TransitionAlphaChannel = m_TransitionAlphaChannel + m_ImageOffsetY
            End If
        End If

        If m_GroupState = GroupState.Expanding Then
            ' While the next step stays below the target, the panel grows and fades in; the step
            ' that would reach or pass the target height is replaced by a clamped final step.
            If Me.Height + m_TransitionSizeDelta < m_ControlHeight Then
                SetControlsOpacity(m_TransitionAlphaChannel)
                m_PaneBottomRightColor = Color.FromArgb(m_TransitionAlphaChannel, m_PaneBottomRightColor)
                m_PaneTopLeftColor = Color.FromArgb(m_TransitionAlphaChannel, m_PaneTopLeftColor)
                m_PaneOutlineColor = Color.FromArgb(m_TransitionAlphaChannel, m_PaneOutlineColor)
                Me.Height += m_TransitionSizeDelta
                SetControlsVisible()
            Else
                SetControlsOpacity(255)
                m_PaneBottomRightColor = Color.FromArgb(255, m_PaneBottomRightColor)
                m_PaneTopLeftColor = Color.FromArgb(255, m_PaneTopLeftColor)
                m_PaneOutlineColor = Color.FromArgb(255, m_PaneOutlineColor)
                m_TransitionAlphaChannel = 0
                ' The final step is the remaining gap; for example, at height 190 with target 200
                ' the delta reported is 10.
                m_TransitionSizeDelta = m_ControlHeight - Me.Height
                Me.Height = m_ControlHeight
                m_Expanded = True
                m_GroupState = GroupState.Standby
                SetControlsVisible()
                RaiseEvent XpanelExpanded(Me)
            End If
            ' On the final tick this is raised after XpanelExpanded, and carries the clamped final
            ' step.
            RaiseEvent XpanelExpanding(Me, m_TransitionSizeDelta)
            MyBase.Invalidate()
            Timer1.Enabled = True
        ElseIf m_GroupState = GroupState.Collapsing Then
            ' Collapsing fades pane colours out with 255 minus the rising alpha, so they go from
            ' 245 down to 5 before being set to 0.
            If Me.Height - m_TransitionSizeDelta > CaptionHeight Then
                SetControlsOpacity(m_TransitionAlphaChannel)
                Me.Height -= m_TransitionSizeDelta
                m_PaneBottomRightColor = Color.FromArgb(255 - m_TransitionAlphaChannel, m_PaneBottomRightColor)
                m_PaneTopLeftColor = Color.FromArgb(255 - m_TransitionAlphaChannel, m_PaneTopLeftColor)
                m_PaneOutlineColor = Color.FromArgb(255 - m_TransitionAlphaChannel, m_PaneOutlineColor)
                SetControlsVisible()
            Else
                m_TransitionAlphaChannel = 0
                SetControlsOpacity(0)
                m_PaneBottomRightColor = Color.FromArgb(0, m_PaneBottomRightColor)
                m_PaneTopLeftColor = Color.FromArgb(0, m_PaneTopLeftColor)
                m_PaneOutlineColor = Color.FromArgb(0, m_PaneOutlineColor)
                ' The last step is the height above the caption; for example, from height 40 with
                ' caption 25 the reported delta is 15.
                m_TransitionSizeDelta = (CaptionHeight - Me.Height) * -1
                Me.Height = CaptionHeight
                m_Expanded = False
                m_GroupState = GroupState.Standby
                SetControlsVisible()
                RaiseEvent XpanelCollapsed(Me)
            End If
            ' On the final tick this is raised after XpanelCollapsed.
            RaiseEvent XpanelCollapsing(Me, m_TransitionSizeDelta)
            MyBase.Invalidate()
            Timer1.Enabled = True
        ElseIf m_GroupState = GroupState.Standby Then
            Timer1.Enabled = False
            m_TransitionSizeDelta = 0
            MyBase.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the alpha of each child's colours: the given value while expanding, 255 minus it
    ''' while collapsing, and nothing in Standby.
    ''' </summary>
    Private Sub SetControlsOpacity(ByVal opacity As Integer)
        For Each c As Control In Me.Controls
            Try
                ' Only controls whose type is exactly TextBox are skipped; types derived from it
                ' are still faded.
                If c.GetType IsNot GetType(TextBox) Then
                    If m_GroupState = GroupState.Collapsing Then
                        ' Transparent back colours are kept as they are; only opaque or partly
                        ' opaque ones get the new alpha.
                        If c.BackColor.ToArgb <> Color.Transparent.ToArgb Then
                            c.BackColor = Color.FromArgb(255 - opacity, c.BackColor)
                        End If
                        c.ForeColor = Color.FromArgb(255 - opacity, c.ForeColor)
                    ElseIf m_GroupState = GroupState.Expanding Then
                        If c.BackColor.ToArgb <> Color.Transparent.ToArgb Then
                            c.BackColor = Color.FromArgb(opacity, c.BackColor)
                        End If
                        c.ForeColor = Color.FromArgb(opacity, c.ForeColor)
                    End If
                End If
            Catch
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Hides each child whose top edge sits inside the caption band and shows all others; this
    ''' depends only on position, not on the current height.
    ''' </summary>
    Private Sub SetControlsVisible()
        For Each c As Control In Me.Controls
            If c.Top < CaptionHeight Then
                c.Visible = False
            Else
                c.Visible = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Gives the same end state as the final animation tick, but only XpanelExpanded or
    ''' XpanelCollapsed is raised, never the Expanding or Collapsing events.
    ''' </summary>
    Private Sub QuickToggle()
        If m_GroupState = GroupState.Expanding Then
            SetControlsOpacity(255)
            m_PaneBottomRightColor = Color.FromArgb(255, m_PaneBottomRightColor)
            m_PaneTopLeftColor = Color.FromArgb(255, m_PaneTopLeftColor)
            m_PaneOutlineColor = Color.FromArgb(255, m_PaneOutlineColor)
            m_TransitionAlphaChannel = 0
            Me.Height = m_ControlHeight
            m_Expanded = True
            m_GroupState = GroupState.Standby
            SetControlsVisible()
            RaiseEvent XpanelExpanded(Me)
        ElseIf m_GroupState = GroupState.Collapsing Then
            m_TransitionAlphaChannel = 0
            SetControlsOpacity(0)
            m_PaneBottomRightColor = Color.FromArgb(0, m_PaneBottomRightColor)
            m_PaneTopLeftColor = Color.FromArgb(0, m_PaneTopLeftColor)
            m_PaneOutlineColor = Color.FromArgb(0, m_PaneOutlineColor)
            Me.Height = CaptionHeight
            m_Expanded = False
            m_GroupState = GroupState.Standby
            SetControlsVisible()
            RaiseEvent XpanelCollapsed(Me)
        End If
        MyBase.Invalidate()
    End Sub

    ''' <summary>
    ''' Moves every direct child vertically by Offset pixels, with negative values moving them up;
    ''' an offset of 0 changes nothing.
    ''' </summary>
    Private Sub RepositionChildControls(ByVal Offset As Integer)
        If Offset = 0 Then
            Exit Sub
        End If

        Dim c As Control
        For Each c In Me.Controls
            c.Top += Offset
        Next
    End Sub

    ''' <summary>
    ''' Builds the caption outline clockwise from the top edge, fills it with a horizontal gradient,
    ''' and then draws the body outline, icon, toggle circle and text on top.
    ''' </summary>
    Private Sub DrawNormalStyleCaption(ByVal g As Graphics, ByVal capcolor As System.Drawing.Color)
        Dim r As New Rectangle(0, 0, Me.Width, Me.CaptionHeight)
        Dim gPath As New GraphicsPath
        Dim x As Integer = 0
        Dim y As Integer = 0

        gPath.AddLine(m_CaptionCurveRadius, y, Me.Width - (m_CaptionCurveRadius * 2), y)

        If m_CaptionCurveRadius > 0 Then
            gPath.AddArc(Me.Width - (m_CaptionCurveRadius * 2) - 1, y, m_CaptionCurveRadius * 2, m_CaptionCurveRadius * 2, 270, 90)
        End If

        ' While the panel is expanded or animating, the caption's bottom corners stay square so it
        ' meets the body; only a collapsed panel in Standby gets rounded bottom corners.
        If Not ((m_GroupState = GroupState.Standby) And (m_Expanded = False)) Then
            gPath.AddLine(Me.Width, m_CaptionCurveRadius - y, Me.Width, Me.CaptionHeight)
            gPath.AddLine(Me.Width, Me.CaptionHeight, 0, Me.CaptionHeight)
            gPath.AddLine(0, Me.CaptionHeight, 0, m_CaptionCurveRadius - y)
        Else
            gPath.AddLine(Me.Width, m_CaptionCurveRadius - y, Me.Width, Me.CaptionHeight - m_CaptionCurveRadius)
            ' The bottom arcs are placed from Me.Height, which equals CaptionHeight once the panel
            ' is collapsed.
            If m_CaptionCurveRadius > 0 Then gPath.AddArc(Me.Width - (2 * m_CaptionCurveRadius) - 1, Me.Height - (2 * m_CaptionCurveRadius) - 1, m_CaptionCurveRadius * 2, m_CaptionCurveRadius * 2, 0, 90)
            gPath.AddLine(Me.Width - m_CaptionCurveRadius, Me.CaptionHeight, m_CaptionCurveRadius, Me.CaptionHeight)
            If m_CaptionCurveRadius > 0 Then gPath.AddArc(0, Me.Height - (2 * m_CaptionCurveRadius) - 1, m_CaptionCurveRadius * 2, m_CaptionCurveRadius * 2, 90, 90)
            gPath.AddLine(0, Me.CaptionHeight - m_CaptionCurveRadius, 0, m_CaptionCurveRadius)
        End If
        ' The top-left arc closes the path back to the start of the top edge.
        If m_CaptionCurveRadius > 0 Then gPath.AddArc(x, y, m_CaptionCurveRadius * 2, m_CaptionCurveRadius * 2, 180, 90)
        Dim capBrush As New LinearGradientBrush(r, m_CaptionLeftColor, m_CaptionRightColor, LinearGradientMode.Horizontal)

        g.FillPath(capBrush, gPath)
        capBrush.Dispose()
        gPath.Dispose()

        ' Left, right and bottom outline lines are drawn only when the body is visible, in the
        ' pane outline colour with its current animated alpha.
        If Me.Height > m_CaptionHeight Then
            Using outlinePen As New Pen(m_PaneOutlineColor)
                g.DrawLine(outlinePen, 1, CaptionHeight, 0, Me.Height)
                g.DrawLine(outlinePen, Me.Width - 1, CaptionHeight, Me.Width - 1, Me.Height)
                g.DrawLine(outlinePen, 1, Me.Height - 1, Me.Width - 1, Me.Height - 1)
            End Using
        End If
        Dim iIcon As Integer = 4

        Dim padding As Integer = 8

        Dim rIcon As Rectangle

        Dim i As Integer = 1
        Dim leftX As Integer = 0

        If Me.Image IsNot Nothing Then
            ' With an icon, text moves right by its width plus 8: a 16-pixel icon puts the text at
            ' x = 8 + 24 = 32.
            leftX += Me.Image.Width + padding
            Dim srcBounds As RectangleF = Me.Image.GetBounds(i)
            rIcon = New Rectangle(padding, iIcon, Me.Image.Width, Me.Image.Height)
            ' The icon comes from imgFX.GreyScale when disabled, is drawn as is while hovered, and
            ' comes from imgFX.Translucent with 0.8 otherwise; the derived images are disposed
            ' after drawing.
            If Not MyBase.Enabled Then
                Using greyImg As Image = Me.imgFX.GreyScale(Me.Image, 0.33333)
                    g.DrawImage(greyImg, padding, iIcon)
                End Using
            Else
                If m_IsCaptionHighlighted Then
                    g.DrawImage(Me.Image, padding, iIcon)
                Else
                    Using fadedImg As Image = Me.imgFX.Translucent(Me.Image, 0.8)
                        g.DrawImage(fadedImg, padding, iIcon)
                    End Using
                End If
            End If
        End If

        Dim mod32 As Integer
        ' mod32 stays 0 when the toggle circle is not drawn, for example when the panel is
        ' disabled.
        If m_bCanToggle And MyBase.Enabled Then
            mod32 = DrawChevronArrowsInCircle(g, y)
        End If

        Dim sz As Size = g.MeasureString(CaptionText, m_CaptionFont).ToSize()

        Dim x_text As Single = padding + leftX
        ' Centres the text a little above the middle: caption 25 with text height 13 gives y = (25
        ' - 2 - 13) / 2 = 5.
        Dim y_text As Single = (((CaptionHeight + y) - 2 - sz.Height) / 2)
        Dim textWidth As Single
        ' With toggling allowed, the text stops 7 pixels plus the circle width short of the right
        ' edge; the ellipsis trimming below then shortens text that does not fit.
        If Me.m_bCanToggle Then
            textWidth = MyBase.Width - x_text - 7 - mod32
        Else
            textWidth = MyBase.Width - x_text - 2
        End If

        Dim textHeight As Single = sz.Height

        Dim rec As New RectangleF(x_text, y_text, textWidth, textHeight)
        Dim sf As New StringFormat
        sf.Trimming = StringTrimming.EllipsisCharacter

        If MyBase.Enabled Then
            Using textBrush As New SolidBrush(capcolor)
                g.DrawString(Me.CaptionText, Me.m_CaptionFont, textBrush, rec, sf)
            End Using
        Else
            Using textBrush As New SolidBrush(System.Drawing.Color.Gray)
                g.DrawString(Me.CaptionText, Me.m_CaptionFont, textBrush, rec, sf)
            End Using
        End If
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Draws two stacked chevrons inside the circle: pointing up at one and two quarters of its
    ''' height when expanded, and pointing down at two and three quarters when collapsed.
    ''' </summary>
    Private Sub DrawChevronsAIC(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal offset As Integer)
        If m_Expanded Then
            DrawChevronAIC(g, x + offset, y + (1 * offset), -1) ' collapse
            DrawChevronAIC(g, x + offset, y + (2 * offset), -1)
        Else
            DrawChevronAIC(g, x + offset, y + (2 * offset), 1) ' expand
            DrawChevronAIC(g, x + offset, y + (3 * offset), 1)
        End If
    End Sub

    ' One chevron 8 pixels wide from x: Sign -1 points up, 1 points down.
    Private Sub DrawChevronAIC(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal Sign As Integer)
        ' With Sign -1 the ends sit at y+1 and the apex at y-2; with Sign 1 the ends sit at y-1
        ' and the apex at y+2.
        Using p As New Pen(Color.RoyalBlue, 2)
            g.DrawLines(p, New Point() {New Point(x, y - Sign), New Point(x + 4, y + 2 * Sign), New Point(x + 8, y - Sign)})
        End Using
    End Sub

    ''' <summary>
    ''' Draws a 16-pixel white circle 7 pixels from the right edge, centred vertically in the
    ''' caption, and returns its width so the caption text leaves room for it.
    ''' </summary>
    Private Function DrawChevronArrowsInCircle(ByVal g As Graphics, ByVal OffsetY As Integer) As Integer
        Dim dim32 As Integer = 16
        ' The centring divides with a fractional result, so caption 25 gives (25 - 16) / 2 = 4.5,
        ' which is converted to the whole-pixel top 4.
        Dim location As New Point(MyBase.Width - dim32 - 7, (CaptionHeight - dim32) / 2)
        Dim size As New Size(dim32, dim32)
        Dim region As New Rectangle(location, size)

        Dim ellipseColor As Color
        Dim chevronColor As Color
        ' Hovering only lightens the inner ring; the outer ring is CornflowerBlue in both cases.
        If m_IsCaptionHighlighted Then
            ellipseColor = Color.CornflowerBlue
            chevronColor = Color.CornflowerBlue
        Else
            ellipseColor = Color.RoyalBlue
            chevronColor = Color.CornflowerBlue
        End If

        g.FillEllipse(Brushes.White, region)
        Using ellipsePen As New Pen(ellipseColor)
            g.DrawEllipse(ellipsePen, region)
        End Using

        ' The offset is a quarter of the circle (4 pixels), so each chevron spans x+4 to x+12
        ' inside the 16-pixel circle.
        Me.DrawChevronsAIC(g, region.X, region.Y, region.Width / 4)

        ' Grows the circle by 1 pixel on each side to draw a second, outer ring around the first.
        region.X -= 1
        region.Y -= 1
        region.Width += 2
        region.Height += 2
        Using chevronPen As New Pen(chevronColor)
            g.DrawEllipse(chevronPen, region)
        End Using

        Return dim32

    End Function

#End Region

End Class
End Namespace
