Imports MagicLibrary
Public Class frmStart
    Inherits Controls.BaseForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' On load, up to three banner bitmaps from the Pictures folder are gathered, handed to the
    ''' banner control and started, and then Panel1 is filled with the form's commands.
    ''' </summary>
    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim im As New ImageList
        ' The separator is appended here so each banner file name can be joined directly with the
        ' folder path.
        Dim bp As String = MyApplication.CurrentDirectory() & "Pictures" & IO.Path.DirectorySeparatorChar
        ' Matches the banner control's 256x96 size, and the list scales each bitmap to this size.
        im.ImageSize = New System.Drawing.Size(256, 96)
        ' A missing banner file is skipped.
        For Each b As String In New String() {"banner1.bmp", "banner2.bmp", "banner3.bmp"}
            If IO.File.Exists(bp & b) Then im.Images.Add(Image.FromFile(bp & b))
        Next
        ' If none of the banner files exist, the banner still receives the list, which is empty.
        UcBanner1.Images = im
        UcBanner1.Interval = 2
        UcBanner1.Start()

        ' Keys "ok" and "ok1", and "cancel" and "cancel1", share a caption but stay distinct keys.
        With Panel1
            .Commands.Add("Nowy kalendarz", "new", 0, True, True)
            .Commands.Add("Zmień kalendarz", "change", 0, True, True)
            .Commands.Add("Usuń kalendarz", "delete", 0, True, True)
            .Commands.Add("", 24)
            .Commands.Add("Utwórz standardowy kalendarz", "ok", 0, True, True)
            .Commands.Add("Anuluj standardowy kalendarz", "cancel", 0, True, True)
            .Commands.Add("Utwórz standardowy kalendarz", "ok1", 0, True, True)
            .Commands.Add("Anuluj standardowy kalendarz", "cancel1", 0, True, True)
            .Commands.Add()
            .Commands.Add("SKoncz z tym kreatorem", "close", 0, True, True)
        End With
    End Sub

    ''' <summary>
    ''' As the Default property, it can be read as form(operation), and the operation argument is
    ''' ignored.
    ''' </summary>
    Default Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            ' Every operation is reported as not allowed on this form.
            Return False
        End Get
    End Property
End Class
