' Wraps a text box so it shows one database field. The control's Tag names the column, and setting
' Value writes the text and then draws a gradient underline along the bottom edge. ExtendedFields
' holds several wrappers and, given a DataRow, pushes each mapped column into its own control.
Imports Lanlerix.Controls.Managers
Imports System.Drawing
Imports System.Drawing.Drawing2D

Namespace Controls.Managers
    Public Class ExtendedFieldBase
        Private WithEvents _control As Control
        Public Sub New(ByVal ConnectedControl As Control)
            _control = ConnectedControl
            Init()
        End Sub

        Private _Text As String

        Private Sub Init()
            ' The connected control must be a TextBox or this cast fails; its border is removed so
            ' the painted underline stands in for it.
            Dim X As TextBox = _control
            X.BorderStyle = BorderStyle.None
        End Sub

        Public Property Value() As String
            Get
                Return _Text
            End Get
            Set(ByVal Value As String)
                _control.Text = Value
                _Text = Value
                ' The underline is drawn right after the text changes, with a Graphics object that
                ' is disposed straight after use.
                Using g As Graphics = _control.CreateGraphics()
                    Me.Paint(g)
                End Using
            End Set
        End Property

        Public ReadOnly Property DbFieldName() As String
            Get
                Return CType(_control.Tag, String)
            End Get
        End Property

        ''' <summary>
        ''' Draws a one-pixel line on the bottom pixel row, shaded from dark blue at the left edge
        ''' to white at the right edge.
        ''' </summary>
        Private Sub Paint(ByVal G As Graphics)
            Dim width As Integer = _control.Width
            Dim height As Integer = _control.Height
            Dim pt As PointF = New PointF(0.0F, 0.0F)

            Using b As New LinearGradientBrush(pt, New PointF(width, 0.0F), System.Drawing.Color.DarkBlue, Color.White), p As New Pen(b)
                G.DrawLine(p, 0, height - 1, width, height - 1)
            End Using
        End Sub

    End Class

    Public Class ExtendedFields
        Private _tb() As ExtendedFieldBase
        Public Sub New(ByVal tb() As ExtendedFieldBase)
            _tb = tb
        End Sub

        Public Sub Show(ByVal row As DataRow)
            For i As Integer = 0 To _tb.Length - 1
                ' The row must contain a column named by every wrapper's Tag; a null value is
                ' shown as empty text rather than passed to CStr.
                _tb(i).Value = If(row.IsNull(_tb(i).DbFieldName), String.Empty, CStr(row.Item(_tb(i).DbFieldName)))
            Next
        End Sub

    End Class
End Namespace
