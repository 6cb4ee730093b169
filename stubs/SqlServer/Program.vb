' A stand-in for Microsoft SQL Server (not the real product): a small server that listens on
' 127.0.0.1, speaks TDS as SqlClient uses it, and executes the T-SQL it receives on SQLite files.
'
' Settings (a command-line argument wins over the environment variable):
'   --port N      or SQLSTUB_PORT      the TCP port (default 14330)
'   --data DIR    or SQLSTUB_DATA      the data folder: master.sqlite and one <database>.sqlite per database
'   --password P  or SQLSTUB_PASSWORD  the password a login must give (default: any)
Imports System.Net
Imports System.Net.Sockets

Module Program
    Function Setting(args As String(), name As String, env As String, def As String) As String
        Dim i = Array.IndexOf(args, "--" & name)
        If i >= 0 AndAlso i + 1 < args.Length Then Return args(i + 1)
        Dim e = Environment.GetEnvironmentVariable(env)
        Return If(String.IsNullOrEmpty(e), def, e)
    End Function

    Function Main(args As String()) As Integer
        Dim port = CInt(Setting(args, "port", "SQLSTUB_PORT", "14330"))
        Server.Init(Setting(args, "data", "SQLSTUB_DATA", "sqldata"))
        Server.Password = Setting(args, "password", "SQLSTUB_PASSWORD", Nothing)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1,{port}; data in {Server.DataDir}")
        Do
            Dim c = listener.AcceptTcpClient()
            c.NoDelay = True
            Dim s As New Session(c)
            Dim th As New Threading.Thread(AddressOf s.Run) With {.IsBackground = True}
            th.Start()
        Loop
    End Function
End Module
