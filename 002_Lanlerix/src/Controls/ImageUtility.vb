Imports System.Reflection

Namespace Controls

    ''' <summary>
    ''' Images embedded in an assembly ("Namespace.FileName" resources) and cutting of image strips.
    ''' </summary>
    Public Class ImageUtility
        Private _assembly As [Assembly]

        Public Sub New(ByVal Source As [Assembly])
            _assembly = Source
        End Sub

        ''' <summary>The embedded image "NameSpace.FileName", or Nothing when the assembly holds none.</summary>
        Public Function GetImageEmbeded(ByVal ResourceNamespace As String, ByVal FileName As String) As Image
            Dim s As IO.Stream = _assembly.GetManifestResourceStream(ResourceNamespace & "." & FileName)
            If s Is Nothing Then Return Nothing
            Return New Bitmap(s)
        End Function

        ''' <summary>Picture number Index (from 0) of a strip of pictures Width pixels wide.</summary>
        Public Function GetImageFromImages(ByVal Images As Image, ByVal Width As Integer, ByVal Index As Integer) As Image
            If Images Is Nothing OrElse (Index + 1) * Width > Images.Width Then Return Nothing
            Dim bmp As New Bitmap(Width, Images.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.DrawImage(Images, New Rectangle(0, 0, Width, Images.Height), New Rectangle(Index * Width, 0, Width, Images.Height), GraphicsUnit.Pixel)
            End Using
            Return bmp
        End Function

        ''' <summary>An ImageList of the pictures of a strip, each Width pixels wide.</summary>
        Public Function GetImageListFromImages(ByVal Images As Image, ByVal Width As Integer) As ImageList
            Dim list As New ImageList
            list.ColorDepth = ColorDepth.Depth32Bit
            If Images Is Nothing Then Return list
            list.ImageSize = New Size(Width, Math.Min(Images.Height, 256))
            For i As Integer = 0 To Images.Width \ Width - 1
                list.Images.Add(MakeTransparent(GetImageFromImages(Images, Width, i)))
            Next
            Return list
        End Function

        ''' <summary>A copy of the image with its bottom-left pixel's colour made transparent.</summary>
        Public Function MakeTransparent(ByVal Source As Image) As Image
            Dim bmp As New Bitmap(Source)
            bmp.MakeTransparent()
            Return bmp
        End Function
    End Class

End Namespace
