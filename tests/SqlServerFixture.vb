Imports System.Net
Imports System.Net.Sockets
Imports Xunit

' Starts the SQL Server stand-in (stubs/SqlServer, built with the solution) on a free port with an
' empty data folder, for every test class of the collection "SqlServer"; the settings are those the
' program keeps under SOFTWARE\Calritix (server "127.0.0.1,port", SQL login).
Public Class SqlServerFixture
    Implements IDisposable

    Public ReadOnly Port As Integer
    Public ReadOnly DataDir As String
    Public ReadOnly ServerName As String
    Public Const Login As String = "sa"
    Public Const Password As String = "stand-in"
    Private ReadOnly Proc As Process

    Public Sub New()
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start() : Port = CType(l.LocalEndpoint, IPEndPoint).Port : l.Stop()
        ServerName = "127.0.0.1," & Port
        DataDir = IO.Path.Combine(IO.Path.GetTempPath(), "sqlstub_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(DataDir)
        Dim psi As New ProcessStartInfo("dotnet", """" & ServerDll() & """ --port " & Port & " --data """ & DataDir & """ --password " & Password)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Proc = Process.Start(psi)
        Dim until As Date = Now.AddSeconds(30)
        Do
            Try
                Using c As New TcpClient()
                    c.Connect(IPAddress.Loopback, Port)
                    Exit Do
                End Using
            Catch ex As SocketException
                If Now > until OrElse Proc.HasExited Then Throw New InvalidOperationException("The SQL Server stand-in did not start: " & ServerDll())
                Threading.Thread.Sleep(200)
            End Try
        Loop
    End Sub

    ''' <summary>stubs/SqlServer/bin/Debug/SqlServer.dll, found upwards from the test folder.</summary>
    Private Shared Function ServerDll() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        While d IsNot Nothing
            Dim f As String = IO.Path.Combine(d, "stubs", "SqlServer", "bin", "Debug", "SqlServer.dll")
            If IO.File.Exists(f) Then Return f
            d = IO.Path.GetDirectoryName(d.TrimEnd(IO.Path.DirectorySeparatorChar))
        End While
        Throw New IO.FileNotFoundException("stubs/SqlServer/bin/Debug/SqlServer.dll (build Kadry.sln first)")
    End Function

    ''' <summary>The connection string the program builds (ADONET.BuildConnection, SQL login).</summary>
    Public Function ConnectionString(ByVal Database As String) As String
        Return Lanlerix.Common.ADONET.BuildConnection(ServerName, Database, True, Login, Password)
    End Function

    ''' <summary>Makes the database Db from one of the program's scripts (RunScript); returns its connection string.</summary>
    Public Function CreateDatabase(ByVal Db As String, ByVal Script As String) As String
        Lanlerix.Common.ADONET.ExecuteQuery(ConnectionString(""), "CREATE DATABASE [" & Db & "]", True)
        RunScript(ConnectionString(Db), Script)
        Return ConnectionString(Db)
    End Function

    ''' <summary>Runs one of the program's SQL scripts (003_KadryApplication/src/Data), batch by batch at its GO lines, on Cs.</summary>
    Public Shared Sub RunScript(ByVal Cs As String, ByVal Script As String)
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        While Not IO.File.Exists(IO.Path.Combine(d, "003_KadryApplication", "src", "Data", Script))
            d = IO.Path.GetDirectoryName(d.TrimEnd(IO.Path.DirectorySeparatorChar))
        End While
        For Each batch As String In IO.File.ReadAllText(IO.Path.Combine(d, "003_KadryApplication", "src", "Data", Script)).Replace(vbCrLf, vbLf).Split(New String() {vbLf & "GO" & vbLf}, StringSplitOptions.None)
            If batch.Trim() <> "" Then Lanlerix.Common.ADONET.ExecuteQuery(Cs, batch.Trim(), True)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not Proc.HasExited Then Proc.Kill()
            Proc.WaitForExit(5000)
        Catch
        End Try
        Try
            IO.Directory.Delete(DataDir, True)
        Catch
        End Try
    End Sub
End Class

<CollectionDefinition("SqlServer")>
Public Class SqlServerCollection
    Implements ICollectionFixture(Of SqlServerFixture)
End Class
