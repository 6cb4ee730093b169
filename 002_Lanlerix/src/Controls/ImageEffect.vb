Imports System.Drawing.Imaging

Namespace Controls

    ''' <summary>
    ''' Effects for the icons and watermarks the XPanel controls draw.
    ''' </summary>
    Public Class ImageEffect

        ''' <summary>The image with its opacity multiplied by Alpha (0..1).</summary>
        Public Function Translucent(ByVal Source As Image, ByVal Alpha As Single) As Image
            Dim cm As New ColorMatrix
            cm.Matrix33 = Alpha
            Return Apply(Source, cm)
        End Function

        ''' <summary>The image in grey; each channel weighs Weight (1/3 gives the plain average).</summary>
        Public Function GreyScale(ByVal Source As Image, ByVal Weight As Single) As Image
            Dim w As Single = Weight
            Dim cm As New ColorMatrix(New Single()() { _
                New Single() {w, w, w, 0, 0}, _
                New Single() {w, w, w, 0, 0}, _
                New Single() {w, w, w, 0, 0}, _
                New Single() {0, 0, 0, 1, 0}, _
                New Single() {0, 0, 0, 0, 1}})
            Return Apply(Source, cm)
        End Function

        ''' <summary>
        ''' The image over its own shadow: a copy Offset pixels larger, the shadow (the image's shape
        ''' in black at opacity Opacity) shifted Offset pixels right and down.
        ''' </summary>
        Public Function DropShadow(ByVal Source As Image, ByVal Offset As Integer, ByVal Opacity As Single) As Image
            Dim cm As New ColorMatrix(New Single()() { _
                New Single() {0, 0, 0, 0, 0}, _
                New Single() {0, 0, 0, 0, 0}, _
                New Single() {0, 0, 0, 0, 0}, _
                New Single() {0, 0, 0, Opacity, 0}, _
                New Single() {0, 0, 0, 0, 1}})
            Dim bmp As New Bitmap(Source.Width + 2 * Offset, Source.Height + 2 * Offset)
            Using g As Graphics = Graphics.FromImage(bmp), ia As New ImageAttributes
                ia.SetColorMatrix(cm)
                g.DrawImage(Source, New Rectangle(2 * Offset, 2 * Offset, Source.Width, Source.Height), 0, 0, Source.Width, Source.Height, GraphicsUnit.Pixel, ia)
                g.DrawImage(Source, New Rectangle(0, 0, Source.Width, Source.Height), 0, 0, Source.Width, Source.Height, GraphicsUnit.Pixel)
            End Using
            Return bmp
        End Function

        Private Function Apply(ByVal Source As Image, ByVal cm As ColorMatrix) As Image
            Dim bmp As New Bitmap(Source.Width, Source.Height)
            Using g As Graphics = Graphics.FromImage(bmp), ia As New ImageAttributes
                ia.SetColorMatrix(cm)
                g.DrawImage(Source, New Rectangle(0, 0, Source.Width, Source.Height), 0, 0, Source.Width, Source.Height, GraphicsUnit.Pixel, ia)
            End Using
            Return bmp
        End Function
    End Class

End Namespace
