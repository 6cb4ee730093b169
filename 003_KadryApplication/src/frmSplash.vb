' Shows either a splash screen with a status line or the same window without it, as IsSplashScreen
' chooses. Load fills in the pictures, the info text, the version and the licensed user. The first
' OnPaint then starts the Th background thread, which raises Opacity step by step through Invoke
' so the form fades in. The buttons only replace the contents of RichTextBox1, with the info text,
' the support contacts, the licence file or a list of module and database versions.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Threading

Public Class frmSplash

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Appends " ..." (Status = "Connecting" shows "Connecting ..."). It repaints the label at
    ''' once, so the text appears even while the UI thread is still busy loading.
    ''' </summary>
    Public WriteOnly Property Status() As String
        Set(ByVal Value As String)
            lblStatus.Text = Value & " ..."
            lblStatus.Refresh()
        End Set
    End Property

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim KadryImages As New KadryImages

        ' The producer flag picks the picture set; within it, the Micro edition gets its own title
        ' image.
        If KadryProducentCalritix Then
            PictureBox1.Image = KadryImages.Image("kadrypro2.jpg")
            If KadryTyp = enKadryTyp.Micro Then
                PictureBox2.Image = KadryImages.Image("tytulkadrymikro.png")
            Else
                PictureBox2.Image = KadryImages.Image("tytulkadry2.jpg")
            End If
        Else
            PictureBox1.Image = KadryImages.Image("kadrypro.gif")
            PictureBox2.Image = KadryImages.Image("TytulKadry.jpg")
        End If
        InfoShow()

        lblVersion.Text = "Wersja: " & Application.ProductVersion
        ' The licensed user name comes from the licensing object for the Kadry program.
        Dim cLic As New GardaLin.cLicencjonowanie(GardaLin.DbManager.enProgram.Kadry)
        lblUser.Text = cLic.LegalUser()
        ' ThExecute passes its Opacity changes to the UI thread, so the fade does not depend on this
        ' check. The setting is shared, so it switches the check off for every control
        ' in the application.
        CheckForIllegalCrossThreadCalls = False
    End Sub

    Private _IsSplashScreen As Boolean = False
    ''' <summary>
    ''' Must be set before the first paint, because OnPaint reads it to size the form and ThExecute
    ''' reads it to choose the fade step.
    ''' </summary>
    Property IsSplashScreen() As Boolean
        Get
            Return _IsSplashScreen
        End Get
        Set(ByVal Value As Boolean)
            _IsSplashScreen = Value
        End Set
    End Property

    Private _FirstLoad As Boolean = True
    ''' <summary>
    ''' A Thread can be started only once, so OnPaint guards the start with _FirstLoad.
    ''' </summary>
    Dim Th As New System.Threading.Thread(AddressOf ThExecute)
    Private Sub ThExecute()
        ' This is the step of the fade loop. A step of 1 gives i = 0..100, which is 101 calls of
        ' about 20 ms each, near two seconds. A step of 2 gives 51 calls, near one second. Each i
        ' becomes Opacity i/100, so i = 50 is half-transparent.
        Dim MaximumOpacity As Integer = 1

        If _IsSplashScreen = True Then : MaximumOpacity = 2 : End If
        For i As Integer = 0 To 100 Step MaximumOpacity
            Try
                ' Opacity must be set on the UI thread, so each step goes through Invoke. Invoke
                ' throws InvalidOperationException once the form's handle is gone, and the thread
                ' then simply stops.
                Me.Invoke(New Action(Of Double)(AddressOf SetFadeOpacity), i / 100)
            Catch ex As InvalidOperationException
                Exit Sub
            End Try
            Thread.Sleep(20)
        Next
        Th.Abort()
    End Sub

    Private Sub SetFadeOpacity(ByVal value As Double)
        ' The form can be disposed before the invoked call runs, and the call then does nothing.
        If Me.IsDisposed Then Return
        Me.Opacity = value
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If _FirstLoad Then
            ' Cleared first: hiding lblStatus can paint the form again before Th.Start below.
            _FirstLoad = False
            ' Splash mode fixes the height at 280 and keeps the status line; otherwise the status
            ' line is hidden.
            If _IsSplashScreen Then
                Me.Height = 280
            Else
                lblStatus.Visible = False
            End If
            ' As a background thread, the fade does not keep the process alive after the last
            ' foreground thread exits.
            Th.IsBackground = True
            Th.SetApartmentState(ApartmentState.STA)
            Th.Start()
        End If
    End Sub

    Private Sub btnInformacje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInformacje.Click
        InfoShow()
    End Sub
    Private Sub btnPomocTechniczna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPomocTechniczna.Click
        PomocTechnicznaShow()
    End Sub
    Private Sub btnLicencja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicencja.Click
        LicencjaSHow()
    End Sub

    Private Sub InfoShow()
        RichTextBox1.Font = New Font("Verdana", 10, FontStyle.Regular)
        Dim Tekst As String = "Producent: " & StrDup(4, vbTab) & _
        "Autorzy:" & vbCrLf & _
        " (c) Przykładowa Firma S.A." & StrDup(4, vbTab) & " Jan Kowalski" & vbCrLf & _
        " (c) Przykładowa Firma Handlowa" & StrDup(3, vbTab) & " Adam Nowak" & vbCrLf & _
        vbCrLf & _
        "Autorskie prawa majątkowe są chronione ustawą z dnia 4 lutego 1994 r. o prawie autorskim i prawach pokrewnych (Dz.U. Nr 24, poz. 83 z późniejszymi zmianami)." & vbCrLf & vbCrLf & _
        "Program został napisany przy wykorzystaniu składników licencjonowanych przez" & vbCrLf & _
        " - Jan Kowalski" & vbCrLf & _
        " - Copyright 2002-2003 'Crownwood Consulting Ltd'. [biblioteka MagicLibrary.dll ver. 1.7.4.0]" & vbCrLf & vbCrLf & _
        "Uwaga:" & vbCrLf & _
        "Program ten jest chroniony przez prawo. Nie autoryzowane kopiowanie lub dystrybucja tego programu lub jego części grozi odpowiedzialnością karną i będzie ścigana sądownie z całą surowością prawa." & vbCrLf
        RichTextBox1.Text = Tekst
    End Sub

    Private Sub PomocTechnicznaShow()
        RichTextBox1.Font = New Font("Verdana", 12, FontStyle.Regular)
        Dim Tekst As String = ""
        Dim Producent As GardaLin.cLicencjonowanie.enProducent = Licencja.Producent
        Tekst = "Pomoc techniczna:" & vbCrLf

        Dim Td As String = ""
        Td = " Przykładowa Firma Handlowa Sp. z o.o." & vbCrLf & _
        " ul. Przykładowa 1" & vbCrLf & _
        " 00-001 Miasto" & vbCrLf & vbCrLf & _
        " Pomoc techniczna" & vbCrLf & _
        " poniedziałek-piątek w godz. 8.00-16.00" & vbCrLf & _
        " tel. 00 000 00 00" & vbCrLf & _
        " e-mail : pomockadry@firma-handlowa.example" & vbCrLf & vbCrLf & _
        " Dział handlowy" & vbCrLf & _
        " poniedziałek-piątek w godz. 8.00-16.00" & vbCrLf & _
        " tel. 00-000-00-01" & vbCrLf & _
        " fax. 00-000-00-01 wew. 28" & vbCrLf & _
        " e-mail : biuro@firma-handlowa.example" & vbCrLf & _
        " www.firma-handlowa.example" & vbCrLf

        Dim Tsa As String = ""
        Tsa = " Przykładowa Firma Spółka Akcyjna" & vbCrLf & _
        " ul.Testowa 2" & vbCrLf & _
        " 00-002 Miasto" & vbCrLf & vbCrLf & _
        " Pomoc (techniczna)" & vbCrLf & _
        " www.firma.example" & vbCrLf & _
        " e-mail : pomoc@firma.example" & vbCrLf & vbCrLf & _
        " Centrum Obsługi Partnerskiej" & vbCrLf & _
        " poniedziałek-piątek" & vbCrLf & _
        " tel. 00-000-00-02" & vbCrLf & _
        " e-mail : info@firma.example" & vbCrLf & _
        " www.firma.example" & vbCrLf
        ' The same producer flag as in Load chooses which contact block follows the heading.
        If KadryProducentCalritix Then
            Tekst &= Td
        Else
            Tekst &= Tsa
        End If
        RichTextBox1.Text = Tekst
    End Sub

    Private Sub LicencjaSHow()
        ' The directory and file name are joined without a separator, so CurrentDirectory must end
        ' with one.
        RichTextBox1.LoadFile(MyApplication.CurrentDirectory() & "licencja.rtf")
    End Sub

    Private Sub btnLicencja2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicencja2.Click
        ' Opens the same licence file in whatever program the shell associates with .rtf files.
        System.Diagnostics.Process.Start(MyApplication.CurrentDirectory() & "licencja.rtf")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RichTextBox1.Font = New Font("Verdana", 8, FontStyle.Regular)
        Dim Tekst As String = "Moduły:" & vbCrLf
        ' Lists the application version, then one version line per database: Kadry, Firma and
        ' Calritix.
        Tekst &= " Kadry:" & vbTab & vbTab & Application.ProductVersion & vbCrLf

        Tekst &= vbCrLf & vbCrLf & _
        "Bazy:" & vbCrLf
        Dim updateKadry As New Lanlerix.KadryUpdate.clsUpdate()
        ' The Kadry connection string is built from the stored server, database and login
        ' settings, and a nonzero Authorization is passed as True.
        Dim KadryConStr As String = Lanlerix.Common.ADONET.BuildConnection(Lanlerix.Kadry.Logic.Zmienne.DBServerName, _
                                                                           Lanlerix.Kadry.Logic.Zmienne.DatabaseName, _
                                                                           Lanlerix.Kadry.Logic.Zmienne.Authorization <> 0, _
                                                                           Lanlerix.Kadry.Logic.Zmienne.Login, _
                                                                           Lanlerix.Kadry.Logic.Zmienne.Password)
        Tekst &= " Kadr:" & vbTab & vbTab & updateKadry.GetDatabaseVersion(KadryConStr) & vbCrLf

        Dim updateFirma As New GardaLin.FirmaUpdate(Lanlerix.Kadry.Logic.Zmienne.FirmaDatabaseName)
        Tekst &= " Firmy:" & vbTab & vbTab & updateFirma.GetDatabaseVersion() & vbCrLf

        Dim updateCalritix As New GardaLin.CalritixUpdate
        Tekst &= " Calritix:" & vbTab & updateCalritix.GetDatabaseVersion() & vbCrLf
        RichTextBox1.Text = Tekst
    End Sub
End Class
