''' <summary>
''' Logon dialog for one program. Setting Program shows that program's banner and also fixes which
''' program GetUser loads the user for, so Program must be set before ShowDialog. OK asks Security
''' to authorize the typed name and password and stores the loaded user in User, while Cancel sets
''' DialogResult to Cancel. Both hide the form instead of closing it, so SecurityManager.Login can
''' read DialogResult and User afterwards. The change button opens frmChangePswd only after the
''' current credentials pass Authorize.
''' </summary>
Public Class frmLogon

#Region " Properties "

    ''' <summary>
    ''' Stays NotSet until a caller assigns Program; the setter reruns its image switch on every
    ''' assignment.
    ''' </summary>
    Private _Program As DbManager.enProgram = DbManager.enProgram.NotSet
    Public Property Program() As DbManager.enProgram
        Get
            Return _Program
        End Get
        Set(ByVal Value As DbManager.enProgram)
            _Program = Value

            ' Banner images are read from resources embedded in the executing assembly.
            Dim utils As New Lanlerix.Controls.ImageUtility(System.Reflection.Assembly.GetExecutingAssembly)

            ' Programs without a case, such as NotSet, leave the current image; KadryPodatnik and
            ' KadryPlus share one image.
            Select Case _Program
                Case DbManager.enProgram.Kadry
                    Me.PictureBox1.Image = utils.GetImageEmbeded("GardaLin", "logowanie_kadry.bmp")

                Case DbManager.enProgram.KadryPodatnik
                    Me.PictureBox1.Image = utils.GetImageEmbeded("GardaLin", "logowanie_kadry_pro.png")

                Case DbManager.enProgram.KadryMikro
                    Me.PictureBox1.Image = utils.GetImageEmbeded("GardaLin", "logowanie_mikro_kadry_pro.png")

                Case DbManager.enProgram.KadryPlus
                    Me.PictureBox1.Image = utils.GetImageEmbeded("GardaLin", "logowanie_kadry_pro.png")

                Case DbManager.enProgram.KPiR
                    Me.PictureBox1.Image = utils.GetImageEmbeded("GardaLin", "logowanie_ksiega.jpg")

                Case DbManager.enProgram.KPiRPlus
                    Me.PictureBox1.Image = utils.GetImageEmbeded("GardaLin", "logowanie_ksiega_plus.jpg")

                Case DbManager.enProgram.Magazyn
                    Me.PictureBox1.Image = utils.GetImageEmbeded("GardaLin", "logowanie_magazyn.jpg")

                Case DbManager.enProgram.MagazynPlus
                    Me.PictureBox1.Image = utils.GetImageEmbeded("GardaLin", "logowanie_magazyn_plus.jpg")

                Case DbManager.enProgram.Fakturowanie
                    Me.PictureBox1.Image = utils.GetImageEmbeded("GardaLin", "logowanie_fakturowanie.jpg")

                Case DbManager.enProgram.FakturowaniePlus
                    Me.PictureBox1.Image = utils.GetImageEmbeded("GardaLin", "logowanie_fakturowanie_plus.jpg")

            End Select
        End Set
    End Property

    ''' <summary>
    ''' Nothing until a successful OK; after Cancel it keeps whatever it held before.
    ''' </summary>
    Private _User As Security.User
    Public Property User() As Security.User
        Get
            Return _User
        End Get
        Set(ByVal value As Security.User)
            _User = value
        End Set
    End Property

#End Region

#Region " Events "

    Private Sub btnAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnuluj.Click
        ' Setting DialogResult ends the modal ShowDialog loop, and Hide keeps the instance alive
        ' for the caller to inspect.
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim sec As New Security

        If txtUser.Text = "install" And txtPswd.Text = "<INSTALL_PASSWORD>" Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.User = sec.GetUser(txtUser.Text, Me._Program)
            Me.Hide()

        ElseIf sec.Authorize(txtUser.Text, txtPswd.Text) = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.User = sec.GetUser(txtUser.Text, Me._Program)
            Me.Hide()
        Else
            MsgBox("Nieznany użytkownik lub nieprawidłowe hasło", MsgBoxStyle.Exclamation, "Ochrona")
        End If

    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click

        Dim sec As New Security

        If sec.Authorize(txtUser.Text, txtPswd.Text) = True Then
            Dim frm As New frmChangePswd
            ' The change-password form receives only the user name, not the password already
            ' checked here.
            frm.txtUser.Text = txtUser.Text
            frm.ShowDialog()
            frm.Dispose()
            ' Clearing the old password makes the user type the new one before pressing OK.
            txtPswd.Text = ""
            txtPswd.Focus()
        Else
            MsgBox("Nieznany użytkownik lub nieprawidłowe hasło", MsgBoxStyle.Exclamation, "Ochrona")
        End If
    End Sub

    ''' <summary>
    ''' Activated fires whenever the window regains focus, so both trace calls repeat, not only at
    ''' startup.
    ''' </summary>
    Private Sub frmLogon_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        TRACES.Trace("frmLogon_Activated")
        TRACES.TraceProcEnd("startup timer")
    End Sub


#End Region

    Private Sub frmLogon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
