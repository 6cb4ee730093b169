Imports Xunit
Imports GardaLin

Public Class Part004Tests
    ' Editions and their database: every Kadry edition (the start-up names too) opens a Kadry
    ' database, the invoicing editions the Magazyn one, and NotSet stays NotSet.
    <Fact>
    Public Sub DbManagerMapsEditionsToTheirDatabaseProgram()
        For Each p As DbManager.enProgram In New DbManager.enProgram() {DbManager.enProgram.Kadry, DbManager.enProgram.KadryPodatnik,
                DbManager.enProgram.KadryMikro, DbManager.enProgram.KadryPlus, DbManager.enProgram.KadryWersjaRozszerzona,
                DbManager.enProgram.EwidencjaCzasuPracy, DbManager.enProgram.ZUSPRO}
            Assert.Equal(DbManager.enProgram.Kadry, DbManager.GetDBProgram(p))
            Assert.Equal(DbManager.enProgram.Kadry, DbManager.GetProgramBase(p))
            Assert.Equal("Kadry", DbManager.GetDBProgramToString(p))
        Next
        For Each p As DbManager.enProgram In New DbManager.enProgram() {DbManager.enProgram.Fakturowanie, DbManager.enProgram.FakturowaniePlus}
            Assert.Equal(DbManager.enProgram.Magazyn, DbManager.GetDBProgram(p))
            Assert.Equal("Magazyn", DbManager.GetDBProgramToString(p))
            Assert.Equal(DbManager.enProgram.Fakturowanie, DbManager.GetProgramBase(p))
        Next
        Assert.Equal(DbManager.enProgram.NotSet, DbManager.GetDBProgram(DbManager.enProgram.NotSet))
        Assert.Equal(DbManager.enProgram.NotSet, DbManager.GetProgramBase(DbManager.enProgram.NotSet))
        Assert.Equal("NotSet", DbManager.GetDBProgramToString(DbManager.enProgram.NotSet))
    End Sub

    ' Rights (C:ochrona): the main window asks New = Full, Edit = Write, Delete = Modify of the
    ' Kadry rights table; the administrator gets exactly that table.
    <Fact>
    Public Sub AdministratorRightsFollowTheKadryTable()
        Dim sec As New Security
        Dim u As New Security.User
        u.Login = "Administrator"
        u.Admin = True
        sec.ReadRTU(u)
        Assert.True(u.IsAllowed("kadry", SecurityManager.eAccessType.Full))
        Assert.True(u.IsAllowed("KADRY", SecurityManager.eAccessType.Modify))
        Assert.True(u.IsAllowed("deklaracje", SecurityManager.eAccessType.Full))
        Assert.False(u.IsAllowed("deklaracje", SecurityManager.eAccessType.Write))
        Assert.False(u.IsAllowed("prezentacja", SecurityManager.eAccessType.Full))
        Assert.True(u.IsAllowed("prezentacja", SecurityManager.eAccessType.View))
        Assert.False(u.IsAllowed("firma", SecurityManager.eAccessType.Modify))
    End Sub
End Class

' The licence files sit in the working directory (KadryApplication.dat/.dta/.lic/.act); each test
' starts and ends without them.
Public Class Part004LicenceTests
    Implements IDisposable

    Public Sub New()
        Clean()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clean()
    End Sub

    Private Shared Sub Clean()
        For Each ext As String In New String() {".dat", ".dta", ".lic", ".act"}
            IO.File.Delete("KadryApplication" & ext)
        Next
    End Sub

    ' Licence dialog, demo path: firm name and NIP saved give a 61-day demo with demo limits.
    <Fact>
    Public Sub DemoPathStartsTrial()
        Dim l As New cLicencjonowanie(DbManager.enProgram.Kadry)
        Assert.Equal(cLicencjonowanie.enProgramType.BrakInformacji, l.LicencjaType())
        l.SaveDane("Firma Testowa" & vbCrLf & "1234567890")
        Assert.True(IO.File.Exists("KadryApplication.dat"))
        Assert.Equal(cLicencjonowanie.enProgramType.Demo, l.LicencjaType())
        Assert.Equal(61, l.EndDni(Now.Date))
        Assert.Equal("Wersja demonstracyjna - nielicencjonowana", l.LegalUser())
        Dim s As cLicencjonowanie.structLicencja = l.GetstructLicencja()
        Assert.Equal(cLicencjonowanie.enProgram.Demo, s.Program)
        Assert.Equal(1, s.IleFirm)
    End Sub

    ' No licence: the licence server client refuses, and a licence number without its
    ' activation, or with a wrong one, never counts as licensed.
    <Fact>
    Public Sub LicenceCheckRefusesWithoutLicence()
        Dim l As New cLicencjonowanie(DbManager.enProgram.Kadry)
        Assert.False(l.Test("5.0.1.1", True))

        l.SaveDane("Firma Testowa" & vbCrLf & "1234567890")
        l.SaveLicencje("1150000123150020")
        Assert.Equal(cLicencjonowanie.enProgramType.LicencjonowanaBezAktywacji, l.LicencjaType())
        Assert.False(l.CompareLicencjaAktywacja("ABCD-EFGH-IJKL"))
        l.SaveAktywacja("ABCD-EFGH-IJKL")
        Assert.Equal(cLicencjonowanie.enProgramType.Wlamanie, l.LicencjaType())
        Assert.Equal("!!!!! Wersja nielagalna !!!!!", l.LegalUser())

        ' A licence of another program (7 = KPiR) is refused for Kadry; a demo one is not.
        Assert.False(l.CheckExpectedLicenseProgram(l.GetstructLicencja("1750000123150020").Program, DbManager.enProgram.Kadry))
        Assert.True(l.CheckExpectedLicenseProgram(l.GetstructLicencja("").Program, DbManager.enProgram.Kadry))
    End Sub
End Class

' Login and archive on the common and firm databases made by the program's scripts, through the
' SQL Server stand-in, with the program's settings (SOFTWARE\Calritix) pointing at it for the
' test's length.
<Collection("SqlServer")>
Public Class Part004DbTests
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
        Common.Status = New Lanlerix.frmMessage
        If Common.TestServer() <> Common.TestServerResult.ConnectionOKBazaOk Then
            Call New DatabaseManager().CreateDB("CalritixCommon", Skrypt("calritixcommon.sql"))
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Calritix")
        For Each n As String In Klucze
            If Stare(n) Is Nothing Then k.DeleteValue(n, False) Else k.SetValue(n, Stare(n))
        Next
        k.Close()
    End Sub

    Private Shared Function Skrypt(ByVal Name As String) As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        While d IsNot Nothing
            Dim f As String = IO.Path.Combine(d, "003_KadryApplication", "src", "Data", Name)
            If IO.File.Exists(f) Then Return f
            d = IO.Path.GetDirectoryName(d.TrimEnd(IO.Path.DirectorySeparatorChar))
        End While
        Throw New IO.FileNotFoundException("003_KadryApplication/src/Data/" & Name)
    End Function

    ' Login (frmLogon): the administrator's empty password passes, a wrong one is refused, and a
    ' changed password (frmChangePswd) replaces the old one.
    <Fact>
    Public Sub LoginRefusesWrongPassword()
        Dim sec As New Security
        Assert.True(sec.Authorize("Administrator", ""))
        Assert.False(sec.Authorize("Administrator", "zle"))
        sec.ChangePswd("Administrator", "nowe")
        Assert.True(sec.Authorize("Administrator", "nowe"))
        Assert.False(sec.Authorize("Administrator", ""))
        sec.ChangePswd("Administrator", "")
        Assert.True(sec.GetUser("Administrator", DbManager.enProgram.Kadry).Admin)
    End Sub

    ' Archive (frmArchiwum): a firm's database backed up to a file in the folder given, then
    ' restored over a change.
    <Fact>
    Public Sub ArchiveAndRestoreFirm()
        Dim dm As New DatabaseManager()
        dm.CreateDB("Arch_firma", Skrypt("firma.sql"))
        Assert.True(dm.ExecuteSQL("Arch_firma", "INSERT INTO firma (archiwum,nazwa,RODZAJ,JednBudzet,JednPozaBudzet) VALUES (0,'Przed',1,0,0)", False))
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "arch_" & Guid.NewGuid().ToString("N")) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(dir)
        Assert.True(New frmArchiwum().Archiwizuj("Arch_firma", "", dir, True))
        Assert.True(IO.File.Exists(dir & "Arch_firma.bak"))

        Assert.True(dm.ExecuteSQL("Arch_firma", "UPDATE firma SET nazwa='Po'", False))
        Assert.True(dm.ExecuteSQL("master", "RESTORE DATABASE [Arch_firma] FROM DISK = '" & dir & "Arch_firma.bak' WITH REPLACE", False))
        Assert.Equal("Przed", New Data("Arch_firma").GetQuery("SELECT nazwa FROM firma").Rows(0)(0))
        IO.Directory.Delete(dir, True)
    End Sub

    ' Update of the common database (CalritixUpdate): a stored version below the program's is
    ' brought up to it also where the culture's decimal separator is a dot.
    <Fact>
    Public Sub CommonDatabaseUpdatesUnderADotCulture()
        Dim dm As New DatabaseManager()
        Dim kultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Try
            Assert.True(dm.ExecuteSQL("CalritixCommon", "UPDATE DESCRIPTION SET version='1.9'", False))
            Dim cu As New CalritixUpdate
            Assert.True(cu.TestDatabase(DbManager.enProgram.Kadry, "99.0.0.0"))
            Assert.Equal("1.91", cu.GetDatabaseVersion())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = kultura
            dm.ExecuteSQL("CalritixCommon", "UPDATE DESCRIPTION SET version='1.91'", False)
        End Try
    End Sub

    ' A database script that cannot be read is reported to the caller, not run as an empty one.
    <Fact>
    Public Sub MissingScriptIsReported()
        Dim dm As New DatabaseManager()
        Assert.ThrowsAny(Of Exception)(Sub() dm.CreateDB("Brak_skryptu", "brak_skryptu.sql"))
        dm.DeleteDB("Brak_skryptu")
    End Sub
End Class
