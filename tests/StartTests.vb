Imports Xunit
Imports GardaLin

' The exit-time backup (modMain.CheckArchiwum → frmArchiwum.Archiwizuj with no folder) through the
' SQL Server stand-in, with the program's settings (SOFTWARE\Calritix) pointing at it.
<Collection("SqlServer")>
Public Class StartTests
    Implements IDisposable

    Private Shared ReadOnly Klucze As String() = {"ServerName", "Authorization", "Login", "Password"}
    Private ReadOnly Stare As New Dictionary(Of String, Object)

    Public Sub New(ByVal F As SqlServerFixture)
        Dim k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Calritix")
        For Each n As String In Klucze
            Stare(n) = k.GetValue(n)
        Next
        k.SetValue("ServerName", F.ServerName)
        k.SetValue("Authorization", "1")
        k.SetValue("Login", SqlServerFixture.Login)
        k.SetValue("Password", SqlServerFixture.Password)
        k.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Calritix")
        For Each n As String In Klucze
            If Stare(n) Is Nothing Then k.DeleteValue(n, False) Else k.SetValue(n, Stare(n))
        Next
        k.Close()
    End Sub

    ' With no folder given the backup goes to the program's folder + Archiwum (on Linux too, where
    ' MyApplication.CurrentDirectory finds no backslash), and a second one does not overwrite the first.
    <Fact>
    Public Sub ExitBackupWritesToProgramArchiwumFolder()
        Dim baza As String = "St" & Guid.NewGuid().ToString("N").Substring(0, 8) & "_firma"
        Dim dm As New DatabaseManager()
        Assert.True(dm.ExecuteSQL("master", "CREATE DATABASE [" & baza & "]", False))
        Dim dir As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmArchiwum).Assembly.Location), "Archiwum")
        Try
            Assert.True(New frmArchiwum().Archiwizuj(baza, "", "", True))
            Assert.True(New frmArchiwum().Archiwizuj(baza, "", "", True))
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, baza & ".bak")))
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, baza & "_001.bak")))
        Finally
            For Each f As String In IO.Directory.GetFiles(dir, baza & "*.bak")
                IO.File.Delete(f)
            Next
        End Try
    End Sub
End Class

' The shared combo box (Lanlerix dsComboBox) paints its frame without user32 off Windows: an error
' there ended the program under Mono (Application.Exit from the window procedure).
Public Class StartControlsTests
    Private Class Combo
        Inherits Lanlerix.Controls.dsComboBox
        Public Sub NcPaint()
            Dim m As System.Windows.Forms.Message = System.Windows.Forms.Message.Create(Handle, 133, IntPtr.Zero, IntPtr.Zero)
            WndProc(m)
        End Sub
        Public Sub Znak(ByVal z As Char)
            Dim m As System.Windows.Forms.Message = System.Windows.Forms.Message.Create(Handle, &H102, New IntPtr(AscW(z)), IntPtr.Zero)
            WndProc(m)
        End Sub
    End Class

    <Fact>
    Public Sub ComboFramePaintDoesNotThrow()
        Using f As New System.Windows.Forms.Form, c As New Combo
            f.Controls.Add(c)
            f.CreateControl()
            c.NcPaint()
        End Using
    End Sub

    ' A drop-down keeps its arrow after edit mode is switched off twice (form load and a save).
    <Fact>
    Public Sub ComboKeepsItsStyleThroughEdits()
        Using c As New Combo
            c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            c.EditMode = False : c.EditMode = True : c.EditMode = False : c.EditMode = False : c.EditMode = True
            Assert.Equal(System.Windows.Forms.ComboBoxStyle.DropDownList, c.DropDownStyle)
        End Using
    End Sub

    ' Escape with a drop-down focused cancels the edit; its character comes after the switch out of edit
    ' mode, and the next edit showed the drop-down empty and saved NULL.
    <Fact>
    Public Sub EscapeCharacterAfterCancelKeepsTheSelection()
        Using f As New System.Windows.Forms.Form, c As New Combo
            f.Controls.Add(c)
            c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            c.SetData(New String() {"Pracownik", "Właściciel"}, New String() {"0", "1"})
            c.EditMode = False : c.EditMode = True
            c.Value = "0"
            c.EditMode = False : c.Znak(ChrW(27)) : c.EditMode = True
            Assert.Equal("0", c.Value)
        End Using
    End Sub

    ' A required drop-down that showed a saved value and was cleared for a new record passed the check,
    ' and the save wrote NULL.
    <Fact>
    Public Sub RequiredComboClearedAfterAShownValueIsInvalid()
        Using f As New System.Windows.Forms.Form, c As New Combo
            f.Controls.Add(c)
            c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            c.Required = True
            c.SetData(New String() {"Biuro", "Produkcja"}, New String() {"1", "2"})
            c.EditMode = False : c.Value = "1"
            c.Value = "" : c.EditMode = True
            c.Validate()
            Assert.False(c.IsValid)
        End Using
    End Sub

    ' Form tasks: the second press of a double click on "Nowe dane" runs no second command (it hit
    ' "Zachowaj zmiany" and saved an empty accident).
    Private Class Zadania
        Inherits Lanlerix.Controls.XPanelCommand
        Public Sub Klik(ByVal Clicks As Integer)
            OnMouseMove(New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.None, 0, 30, CaptionHeight + 10, 0))
            OnMouseUp(New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.Left, Clicks, 30, CaptionHeight + 10, 0))
        End Sub
    End Class

    <Fact>
    Public Sub DoubleClickOnATaskRunsItOnce()
        Dim Wykonane As New List(Of String)
        Using p As New Zadania
            p.Commands.Add("Nowe dane", "new", 1, True, True)
            AddHandler p.CommandClick, Sub(n As String, ByRef c As Boolean) Wykonane.Add(n)
            p.Klik(1) : p.Klik(2)
        End Using
        Assert.Equal(New String() {"new"}, Wykonane.ToArray())
    End Sub
End Class
