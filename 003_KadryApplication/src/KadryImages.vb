' Loads images embedded in the executing assembly under the KadryApplication prefix. An image is
' fetched either whole by its resource name or as one entry of a combined bitmap, and 16 is always
' passed as the entry size.
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing

Public Class KadryImages
    
    Private _IU As Lanlerix.Controls.ImageUtility

    Public Sub New()
        _IU = New Lanlerix.Controls.ImageUtility(System.Reflection.Assembly.GetExecutingAssembly)
    End Sub


    ''' <summary>
    ''' Nothing is cached, so each read builds a fresh ImageList from MenuImages.bmp.
    ''' </summary>
    Public ReadOnly Property ListImage() As ImageList
        Get
            Dim result As ImageList
            result = _IU.GetImageListFromImages(Image("MenuImages.bmp"), 16)
            Return result
        End Get
    End Property

    Public Function Image(ByVal Name As String) As Image
        Dim result As Image
        result = _IU.GetImageEmbeded("KadryApplication", Name)
        Return result
    End Function

    Public Function Image(ByVal Name As String, ByVal Index As Integer) As Image
        Dim result As Image
        result = _IU.GetImageFromImages(_IU.GetImageEmbeded("KadryApplication", Name), 16, Index)
        Return result
    End Function
    ''' <summary>
    ''' Same as Image("MenuImages.bmp", Index).
    ''' </summary>
    Public Function Image(ByVal Index As Integer) As Image
        Dim result As Image
        result = _IU.GetImageFromImages(_IU.GetImageEmbeded("KadryApplication", "MenuImages.bmp"), 16, Index)
        Return result
    End Function

End Class
