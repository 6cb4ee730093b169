Namespace Controls

    ''' <summary>
    ''' A banner that shows the pictures of Images in turn, Interval seconds each, once Start is called.
    ''' </summary>
    Public Class ucBanner
        Inherits UserControl

        Private WithEvents _timer As New Timer
        Private _index As Integer

        Public Property Images() As ImageList
        Public Property Interval() As Integer

        Public Sub Start()
            _index = 0
            Invalidate()
            If Interval > 0 Then
                ' Interval is in seconds and Timer.Interval in milliseconds, so Interval 3 gives
                ' 3000; with Interval 0 or less the timer stays off and the first picture stays
                ' shown.
                _timer.Interval = Interval * 1000
                _timer.Start()
            End If
        End Sub

        Public Sub [Stop]()
            _timer.Stop()
        End Sub

        Private Sub _timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
            If Images Is Nothing OrElse Images.Images.Count = 0 Then Exit Sub
            ' Wraps to the first picture: with 3 pictures the index runs 0, 1, 2, 0.
            _index = (_index + 1) Mod Images.Images.Count
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' If Images is replaced by a shorter list, the index can be past its end; nothing is
            ' then drawn until the next tick wraps it. The picture is stretched to the whole
            ' client area.
            If Images IsNot Nothing AndAlso _index < Images.Images.Count Then e.Graphics.DrawImage(Images.Images(_index), ClientRectangle)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
