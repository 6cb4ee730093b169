''' <summary>
''' A panel that paints its own look: an optional rounded background, an optional rounded border, a
''' bold caption at the top left and a one-pixel line under the caption that fades from the border
''' color to the back color. Each appearance property setter stores its value and calls Invalidate,
''' so the change shows on the next paint. OnResize also invalidates, so the rounded shapes are
''' rebuilt for the new size. The draw and fill helpers both get their outline from the path
''' builders. Style has a single value, and OnPaint never reads it.
''' </summary>
Public Class dsPanel
    Inherits Panel

    Private _Style As enStyle = enStyle.FirstStyle
    Private _Image As Image
    Private _Caption As String
    Private _FillBackground As Boolean = False
    Private _DrawBorder As Boolean = False
    Private _BorderColor As Color = Color.White

    Public Enum enStyle
        FirstStyle
    End Enum

    ''' <summary>
    ''' This is the y position of the caption underline. It is also taken off the width when the
    ''' underline length is clamped.
    ''' </summary>
    Private Const CaptionHeight As Integer = 20

    <System.ComponentModel.Category("Extended")> Property Style() As enStyle
        Get
            Return _Style
        End Get
        Set(ByVal Value As enStyle)
            _Style = Value
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("Extended")> Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal Value As String)
            _Caption = Value
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("Extended")> Property FillBackground() As Boolean
        Get
            Return _FillBackground
        End Get
        Set(ByVal Value As Boolean)
            _FillBackground = Value
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("Extended")> Property DrawBorder() As Boolean
        Get
            Return _DrawBorder
        End Get
        Set(ByVal Value As Boolean)
            _DrawBorder = Value
            Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category("Appearance")> Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As Color)
            _BorderColor = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim LeftSpace As Integer = 10

        Dim fc As Color = Me.ForeColor
        Dim brush As Drawing2D.LinearGradientBrush
        ' One pixel is taken off the width and height so the pen's right and bottom edges land
        ' inside the client area and are not clipped.
        Dim R As New Rectangle(0, 0, Width - 1, Height - 1)

        If FillBackground Then
            ' Clearing to white first leaves the four corners outside the rounded path white
            ' instead of showing whatever was painted there before.
            e.Graphics.Clear(Color.White)
            Using b As New SolidBrush(Me.BackColor)
                FillRoundedRectangle(e.Graphics, b, R, 8)
            End Using
        End If

        If DrawBorder Then
            Using bp As New System.Drawing.Pen(BorderColor)
                DrawRoundedRectangle(e.Graphics, bp, R, 8)
            End Using
        End If

        Using captionFont As New Font(Me.Font, FontStyle.Bold), captionBrush As New SolidBrush(fc)
            e.Graphics.DrawString(Caption, captionFont, captionBrush, LeftSpace, 4)
        End Using

        ' The underline is one and a half times the caption's measured width. For example, a
        ' caption 60 px wide gives 90.
        Dim AdditionalSpace As Integer = CInt(e.Graphics.MeasureString(Caption, Me.Font).Width * 1.5)

        ' The upper clamp runs before the 100 minimum, so on a narrow panel the minimum wins. For
        ' example, a width of 101 gives R.Width 100 and a cap of 80, which is then raised to 100
        ' and may run past the edge.
        If AdditionalSpace > (R.Width - CaptionHeight) Then
            AdditionalSpace = (R.Width - CaptionHeight)
        End If

        If AdditionalSpace < 100 Then
            AdditionalSpace = 100
        End If

        ' The one-pixel height gives the gradient brush a non-empty rectangle. The x of 10 matches
        ' LeftSpace, so the line starts under the caption text.
        Dim ZakladkaBase As Rectangle = _
            New Rectangle(10, CaptionHeight, AdditionalSpace, 1)

        ' A horizontal gradient over ZakladkaBase runs from BorderColor at x 10 to BackColor at
        ' the line's right end.
        brush = New Drawing2D.LinearGradientBrush(ZakladkaBase, _
                                              BorderColor, _
                                              Me.BackColor, _
                                              Drawing2D.LinearGradientMode.Horizontal)
        Dim p = New Pen(brush)

        e.Graphics.DrawLine(p, ZakladkaBase.X, ZakladkaBase.Y, ZakladkaBase.Right, ZakladkaBase.Top)
        p.Dispose()
        brush.Dispose()

        ' The base call comes last, so handlers of the Paint event draw on top of the custom look.
        MyBase.OnPaint(e)
    End Sub

    Private Sub DrawRoundedRectangle(ByVal G As Graphics, ByVal P As Pen, ByVal R As Rectangle, ByVal RoundWidth As Integer)
        Using p1 As Drawing2D.GraphicsPath = GetPathRoundedRectangle(R, RoundWidth)
            G.DrawPath(P, p1)
        End Using
    End Sub

    Private Sub FillRoundedRectangle(ByVal G As Graphics, ByVal B As Brush, ByVal R As Rectangle, ByVal RoundWidth As Integer)
        Using p1 As Drawing2D.GraphicsPath = GetPathRoundedRectangle(R, RoundWidth)
            G.FillPath(B, p1)
        End Using
    End Sub

    Private Sub DrawZakladka(ByVal G As Graphics, ByVal P As Pen, ByVal R As Rectangle, ByVal R1 As Rectangle, ByVal RoundWidth As Integer)
        Dim p1 As Drawing2D.GraphicsPath = GetPathZakladka(R, R1, RoundWidth)
        G.DrawPath(P, p1)
    End Sub

    Private Sub FillZakladka(ByVal G As Graphics, ByVal B As Brush, ByVal R As Rectangle, ByVal R1 As Rectangle, ByVal RoundWidth As Integer)
        Dim p1 As Drawing2D.GraphicsPath = GetPathZakladka(R, R1, RoundWidth)
        G.FillPath(B, p1)
    End Sub

    Private Function GetPathRoundedRectangle(ByVal R As Rectangle, ByVal RoundWidth As Integer) As Drawing2D.GraphicsPath
        Dim Path As New Drawing2D.GraphicsPath()
        ' Radius is the side of each corner's bounding square. With RoundWidth 8, each corner is a
        ' 90 degree arc in a 16 by 16 square, and the straight edges join the arc ends 8 px in
        ' from the corners.
        Dim Radius As Integer = RoundWidth * 2
        Path.AddArc(R.Left, R.Top, Radius, Radius, 180, 90)
        Path.AddLine(R.Left + RoundWidth, R.Top, R.Right - RoundWidth, R.Top)
        Path.AddArc(R.Right - Radius, R.Top, Radius, Radius, 270, 90)
        Path.AddLine(R.Right, R.Top + RoundWidth, R.Right, R.Bottom - RoundWidth)
        Path.AddArc(R.Right - Radius, R.Bottom - Radius, Radius, Radius, 0, 90)
        Path.AddLine(R.Right - RoundWidth, R.Bottom, R.Left + RoundWidth, R.Bottom)
        Path.AddArc(R.Left, R.Bottom - Radius, Radius, Radius, 90, 90)
        Path.AddLine(R.Left, R.Bottom - RoundWidth, R.Left, R.Top + RoundWidth)
        Return Path
    End Function

    ''' <summary>
    ''' This builds an outline whose top edge runs only to Zakladka.Width, drops by Zakladka.Height,
    ''' then continues to the right edge. The result is a raised tab at the top left, with the rest
    ''' of the body lower.
    ''' </summary>
    Private Function GetPathZakladka(ByVal R As Rectangle, ByVal Zakladka As Rectangle, ByVal RoundWidth As Integer) As Drawing2D.GraphicsPath
        Dim Path As New Drawing2D.GraphicsPath()
        Dim Radius As Integer = RoundWidth * 2
        Path.AddArc(R.Left, R.Top, Radius, Radius, 180, 90)
        Path.AddLine(R.Left + RoundWidth, R.Top, R.Left + Zakladka.Width - Radius, R.Top)

        Path.AddArc(R.Left + Zakladka.Width - Radius, R.Top, Radius, Radius, 270, 90)

        ' This vertical segment is the right side of the tab, going down to the step at
        ' Zakladka.Height.
        Path.AddLine(R.Left + Zakladka.Width, R.Top + RoundWidth, R.Left + Zakladka.Width, R.Top + Zakladka.Height)
        Path.AddLine(R.Left + Zakladka.Width, R.Top + Zakladka.Height, R.Right - Radius, R.Top + Zakladka.Height)

        Path.AddArc(R.Right - Radius, R.Top + Zakladka.Height, Radius, Radius, 270, 90)

        Path.AddLine(R.Right, R.Top + Zakladka.Height + Radius, R.Right, R.Bottom - RoundWidth)

        Path.AddArc(R.Right - Radius, R.Bottom - Radius, Radius, Radius, 0, 90)
        Path.AddLine(R.Right - RoundWidth, R.Bottom, R.Left + RoundWidth, R.Bottom)
        Path.AddArc(R.Left, R.Bottom - Radius, Radius, Radius, 90, 90)
        Path.AddLine(R.Left, R.Bottom - RoundWidth, R.Left, R.Top + RoundWidth)
        Return Path
    End Function


    ''' <summary>
    ''' Invalidating after the base resize repaints the whole surface. Without it, only newly
    ''' exposed areas might repaint, which would leave stale rounded corners and a stale underline.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal eventargs As System.EventArgs)
        MyBase.OnResize(eventargs)
        Invalidate()
    End Sub

End Class
