' Shows the program's licensing state and lets the user enter the owner's name and tax id, a
' licence number and an activation key. The caller must set cLic before ProgramType, because the
' ProgramType setter reads the stored data, licence and activation from cLic to fill the fields.
' It then lets ShowContact pick registration instructions by the producer of the stored licence.
' btnOK saves through cLic in a fixed order (owner data, licence, activation) and sets
' DialogResult to OK only when every check passes. Both buttons hide the form rather than close
' it, so the caller can read DialogResult.
Option Strict On
Option Explicit On 
Public Class frmLicencja
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Must be assigned before ProgramType is set or OK is clicked; the Closed handler sets it to
    ''' Nothing.
    ''' </summary>
    Public cLic As cLicencjonowanie
    Public AktywnyProgram As DbManager.enProgram = DbManager.enProgram.NotSet
#Region " Windows Form Designer generated code "


    Private Sub frmLicencja_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' After the form is closed, any further use of ProgramType or btnOK needs cLic assigned
        ' again.
        cLic = Nothing
    End Sub

#End Region

    Private _ProgramType As cLicencjonowanie.enProgramType
    Public Property ProgramType() As cLicencjonowanie.enProgramType
        Get
            Return _ProgramType
        End Get
        Set(ByVal value As cLicencjonowanie.enProgramType)
            _ProgramType = value
            ' BrakInformacji leaves every control unchanged, but ShowContact below still runs for
            ' it.
            Select Case _ProgramType
                Case cLicencjonowanie.enProgramType.BrakInformacji
                Case cLicencjonowanie.enProgramType.PrzekroczonyOkres
                    lblStatus.Text = "Przekroczono dopuszczalny okres użytkowania."
                    lblStatus.Visible = True
                    ' The stored data is name and tax id joined by CR LF, as btnOK saves it.
                    ' Splitting on CR leaves the LF at the start of the second part, which Replace
                    ' strips: "Firma" CR LF "123" gives "Firma" and "123". Data without a CR has
                    ' no X(1), and reading it throws.
                    Dim X() As String = cLic.GetDane.Split(Chr(13))
                    txtNazwa.Text = X(0).Replace(Chr(13), "").Replace(Chr(10), "")
                    txtNIP.Text = X(1).Replace(Chr(13), "").Replace(Chr(10), "")
                    lblTitle.Text = "Przekroczony okres"
                Case cLicencjonowanie.enProgramType.Demo
                    lblStatus.Text = "Do zakończenia okresu demonstracji pozostało: " & cLic.EndDni(Now) & " dni."
                    lblStatus.Visible = True
                    Dim X() As String = cLic.GetDane.Split(Chr(13))
                    txtNazwa.Text = X(0).Replace(Chr(13), "").Replace(Chr(10), "")
                    txtNIP.Text = X(1).Replace(Chr(13), "").Replace(Chr(10), "")
                    lblTitle.Text = "Wersja demonstracyjna"
                Case cLicencjonowanie.enProgramType.LicencjonowanaBezAktywacji
                    lblStatus.Text = "Do wprowadzenia aktywacji pozostało: " & cLic.EndDni(Now) & " dni."
                    lblStatus.Visible = True
                    ' Checking rbLicencja raises its CheckedChanged, which shows the licence and
                    ' activation frames before both radio buttons are hidden, so the frames stay
                    ' visible.
                    rbLicencja.Checked = True
                    Dim X() As String = cLic.GetDane.Split(Chr(13))
                    txtNazwa.Text = X(0).Replace(Chr(13), "").Replace(Chr(10), "")
                    txtNIP.Text = X(1).Replace(Chr(13), "").Replace(Chr(10), "")
                    txtLicencja.Text = cLic.GetLicencja
                    lblLicencjaInfo.Text = cLic.GetLicencjaInfo
                    lblTitle.Text = "Brak aktywacji"
                    RadioButton1.Visible = False
                    rbLicencja.Visible = False
                Case cLicencjonowanie.enProgramType.Licencjonowana
                    lblStatus.Text = "Brak ograniczeń czasowych"
                    lblStatus.Visible = True
                    rbLicencja.Checked = True
                    Dim X() As String = cLic.GetDane.Split(Chr(13))
                    txtNazwa.Text = X(0).Replace(Chr(13), "").Replace(Chr(10), "")
                    txtNIP.Text = X(1).Replace(Chr(13), "").Replace(Chr(10), "")
                    txtLicencja.Text = cLic.GetLicencja
                    lblLicencjaInfo.Text = cLic.GetLicencjaInfo
                    lblTitle.Text = "Wersja licencjonowana"
                    RadioButton1.Visible = False
                    rbLicencja.Visible = False
                    ' Only this state fills the activation field, which makes ShowContact switch
                    ' the label to black regular text.
                    txtAktywacja.Text = cLic.GetAktywacja
                Case cLicencjonowanie.enProgramType.NowaAktualizacja
                    ' Same display as Demo, including the remaining-days count.
                    lblStatus.Text = "Do zakończenia okresu demonstracji pozostało: " & cLic.EndDni(Now) & " dni."
                    lblStatus.Visible = True
                    Dim X() As String = cLic.GetDane.Split(Chr(13))
                    txtNazwa.Text = X(0).Replace(Chr(13), "").Replace(Chr(10), "")
                    txtNIP.Text = X(1).Replace(Chr(13), "").Replace(Chr(10), "")
                    lblTitle.Text = "Wersja demonstracyjna"
            End Select

            ' Without an argument the structure comes from the stored licence, so the instructions
            ' match the licence already saved.
            ShowContact(cLic.GetstructLicencja().Producent)
        End Set
    End Property

    Private Sub ShowContact(ByVal Proc As cLicencjonowanie.enProducent)
        ' The producer-specific sentence is appended to this base text; a producer not listed
        ' keeps only the base sentence.
        Dim Value As String = "Masz 60 dni od momentu zainstalowania programu na zarejestrowanie się i wprowadzenie kodu aktywacji."

        Select Case Proc
            Case cLicencjonowanie.enProducent.Calritix
                Value &= " W tym celu należy wysłać następujące dane: numer licencji, nazwę i NIP firmy, na adres e-mail:"
                Value &= " rejestracja@producer-one.example"
            Case cLicencjonowanie.enProducent.ralveNix
                Value &= " W celu aktywacji należy przesłać wszystkie dane firmy z Karty Rejestracyjnej wraz z nr licencji e-mailem na adres: rejestracja@producer-two.example "
                Value &= "(proszę wysłać numer licencji, nazwę i NIP firmy)"
            Case cLicencjonowanie.enProducent.Demo
                Value &= vbCrLf & "W celu uzyskania numeru licencji należy zamówić program u dostawcy"
        End Select
        lblAktywacja.Text = Value
        ' Once an activation key is present, the label loses its designer styling; nothing here
        ' restores it.
        If Me.txtAktywacja.Text <> "" Then
            lblAktywacja.ForeColor = Color.Black
            lblAktywacja.Font = New System.Drawing.Font(lblAktywacja.Font, FontStyle.Regular)
        End If
    End Sub

    Private Sub rbLicencja_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLicencja.CheckedChanged
        SetVisible(rbLicencja.Checked)
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Both handlers pass rbLicencja's state, so the frames show exactly when rbLicencja is the
        ' selected button.
        SetVisible(rbLicencja.Checked)
    End Sub
    Private Sub SetVisible(ByVal Value As Boolean)
        fraAktywacja.Visible = Value
        fraLicencja.Visible = Value
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtNazwa.Text.Trim.Length > 0 And txtNIP.Text.Trim.Length > 0 Then
            ' Owner data is saved before the licence is checked, so it stays saved even when the
            ' licence is rejected below.
            cLic.SaveDane(txtNazwa.Text.Trim & Chr(13) & Chr(10) & txtNIP.Text.Trim)
            If txtLicencja.Text.Trim.Length > 0 Then
                Dim o As cLicencjonowanie.structLicencja = cLic.GetstructLicencja(txtLicencja.Text.Trim)
                ' ProgramType is converted to DbManager.enProgram by its numeric value.
                If Not cLic.CheckExpectedLicenseProgram(o.Program, CType(_ProgramType, DbManager.enProgram)) Then
                    MsgBox("Nieprawidłowa licencja", MsgBoxStyle.Information, "UWAGA")
                    Exit Sub
                ElseIf Not cLic.TestLicencja(CType(Version.Split("."c)(0), Integer), CType(Version.Split("."c)(1), Integer), txtLicencja.Text) Then
                    MsgBox("Nieprawidłowy numer licencji dla zainstalowanego programu", MsgBoxStyle.Information, "UWAGA")
                    Exit Sub
                Else
                    ' The licence is saved before the activation check, so a wrong key still
                    ' leaves the new licence stored.
                    cLic.SaveLicencje(txtLicencja.Text.Trim)

                    If Me.txtAktywacja.Text.Trim.Length > 0 Then
                        ' The key is compared after SaveLicencje, and receives the untrimmed text
                        ' while the trimmed text is saved.
                        If cLic.CompareLicencjaAktywacja(txtAktywacja.Text) Then
                            cLic.SaveAktywacja(txtAktywacja.Text.Trim)
                        Else
                            MsgBox("Niewłaściwy klucz aktywacji", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Else
            MsgBox("Wymaganie jest wypełnienie danych właściciela programu", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' For an expired program the type is read again after the saves; if a saved licence did
        ' not change it, the form stays open.
        If _ProgramType = cLicencjonowanie.enProgramType.PrzekroczonyOkres Then
            Dim c As cLicencjonowanie.enProgramType = cLic.LicencjaType
            If c = cLicencjonowanie.enProgramType.PrzekroczonyOkres Then
                MsgBox("Przekroczono dopuszczalny okres użytkowania wersji demonstracyjnej." & Chr(13) & Chr(10) & "Wymaganie jest wypełnienie informacji o licencji", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        Me.DialogResult = DialogResult.OK
        ' Hiding keeps the form and cLic alive so the caller can inspect the result.
        Hide()
    End Sub

    Private Sub btnAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnuluj.Click
        Me.DialogResult = DialogResult.Cancel
        Hide()
    End Sub

    Private Sub txtLicencja_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLicencja.Validated
        Dim Lic As String = txtLicencja.Text.Trim
        If Lic.Length = 0 Then Exit Sub

        ' Updates the instructions to the producer of the typed licence before anything is saved.
        ShowContact(cLic.GetstructLicencja(Lic).Producent)
    End Sub

    ''' <summary>Mono runs Tab and Enter (the OK button) outside the window procedure, where an error
    ''' would end the program instead of reaching Application.ThreadException as on Windows.</summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Try
            Return MyBase.ProcessDialogKey(keyData)
        Catch ex As Exception
            System.Windows.Forms.Application.OnThreadException(ex)
            ' Returning True marks the key as handled, so no further processing happens after the
            ' error is reported.
            Return True
        End Try
    End Function



    ''' <summary>
    ''' Read only in btnOK when a licence number is entered; the caller sets it.
    ''' </summary>
    Public Version As String = ""
End Class
