' A stand-in for Microsoft SQL Server (not the real product): the server's databases. Each database
' is one SQLite file in the data folder; master.sqlite holds sysdatabases, which knows them all.
Imports Microsoft.Data.Sqlite

Public Class SqlError
    Inherits Exception
    Public Number As Integer, Severity As Integer
    Public Sub New(number As Integer, message As String, Optional severity As Integer = 16)
        MyBase.New(message)
        Me.Number = number : Me.Severity = severity
    End Sub
End Class

Public Class Server
    Public Shared DataDir As String
    Public Shared Password As String ' Nothing: any password is taken
    Private Shared ReadOnly Lock As New Object()
    Public Shared ReadOnly SystemDbs As String() = {"master", "tempdb", "model", "msdb"}

    Public Shared Function Open(path As String) As SqliteConnection
        Dim c As New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = path, .Pooling = False, .DefaultTimeout = 30}.ToString())
        c.Open()
        Return c
    End Function

    Private Shared Function Master() As SqliteConnection
        Return Open(IO.Path.Combine(DataDir, "master.sqlite"))
    End Function

    Private Shared Function Exec(c As SqliteConnection, sqlText As String, ParamArray args() As Object) As Object
        Using cmd = c.CreateCommand()
            cmd.CommandText = sqlText
            For i = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("$p" & i, If(args(i), DBNull.Value))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Shared Sub Init(dataDir As String)
        Server.DataDir = IO.Path.GetFullPath(dataDir)
        Directory.CreateDirectory(Server.DataDir)
        Using c = Master()
            Exec(c, "CREATE TABLE IF NOT EXISTS sysdatabases (dbid INTEGER PRIMARY KEY AUTOINCREMENT, name nvarchar(128) NOT NULL COLLATE NOCASE UNIQUE, filename nvarchar(260), crdate datetime, cmptlevel tinyint, path text)")
            For Each n In SystemDbs
                Exec(c, "INSERT OR IGNORE INTO sysdatabases (name, filename, crdate, cmptlevel, path) VALUES ($p0, $p1, $p2, 100, $p1)", n, IO.Path.Combine(Server.DataDir, n & ".sqlite"), Now.ToString(SqlFunctions.DateFormat, Globalization.CultureInfo.InvariantCulture))
            Next
        End Using
    End Sub

    ''' <summary>The registered name (as created) and file of a database; Nothing when the server does not know it.</summary>
    Public Shared Function Find(name As String) As Tuple(Of String, String)
        SyncLock Lock
            Using c = Master(), cmd = c.CreateCommand()
                cmd.CommandText = "SELECT name, path FROM sysdatabases WHERE name = $n"
                cmd.Parameters.AddWithValue("$n", name)
                Using r = cmd.ExecuteReader()
                    If Not r.Read() Then Return Nothing
                    Return Tuple.Create(r.GetString(0), r.GetString(1))
                End Using
            End Using
        End SyncLock
    End Function

    Public Shared Sub Create(name As String, fileName As String)
        SyncLock Lock
            If Find(name) IsNot Nothing Then Throw New SqlError(1801, $"Database '{name}' already exists. Choose a different database name.")
            ' The file always goes in the data folder under the database's name, and a FILENAME
            ' given is only recorded in sysdatabases, unlike SQL Server, which creates the file at
            ' the path given.
            Dim path = IO.Path.Combine(DataDir, name & ".sqlite")
            ' An existing file of that name is deleted and replaced by an empty one, whereas SQL
            ' Server refuses to create a database over a file that already exists.
            If File.Exists(path) Then File.Delete(path)
            Using c = Open(path)
                Exec(c, "PRAGMA user_version = 1")
            End Using
            Using c = Master()
                Exec(c, "INSERT INTO sysdatabases (name, filename, crdate, cmptlevel, path) VALUES ($p0, $p1, $p2, 100, $p3)", name, If(fileName, path), Now.ToString(SqlFunctions.DateFormat, Globalization.CultureInfo.InvariantCulture), path)
            End Using
        End SyncLock
    End Sub

    Public Shared Sub Attach(name As String, fileName As String)
        SyncLock Lock
            If Find(name) IsNot Nothing Then Throw New SqlError(1801, $"Database '{name}' already exists. Choose a different database name.")
            Dim f = LocalPath(fileName)
            ' When no file exists at the given path, the file named after the database in the data
            ' folder is attached instead, unlike SQL Server, which fails the attach.
            Dim path = If(File.Exists(f), f, IO.Path.Combine(DataDir, name & ".sqlite"))
            If Not File.Exists(path) Then Throw New SqlError(5120, $"Unable to open the physical file ""{fileName}"". Operating system error 2: ""2(The system cannot find the file specified.)"".")
            Using c = Master()
                Exec(c, "INSERT INTO sysdatabases (name, filename, crdate, cmptlevel, path) VALUES ($p0, $p1, $p2, 100, $p3)", name, fileName, Now.ToString(SqlFunctions.DateFormat, Globalization.CultureInfo.InvariantCulture), path)
            End Using
        End SyncLock
    End Sub

    Public Shared Sub Detach(name As String)
        SyncLock Lock
            If Find(name) Is Nothing Then Throw New SqlError(15010, $"The database '{name}' does not exist. Supply a valid database name. To see available databases, use sys.databases.")
            Using c = Master()
                Exec(c, "DELETE FROM sysdatabases WHERE name = $p0", name)
            End Using
        End SyncLock
    End Sub

    Public Shared Sub Drop(name As String)
        SyncLock Lock
            Dim db = Find(name)
            If db Is Nothing Then Throw New SqlError(3701, $"Cannot drop the database '{name}', because it does not exist or you do not have permission.", 11)
            If SystemDbs.Contains(db.Item1.ToLowerInvariant()) Then Throw New SqlError(3708, $"Cannot drop the database '{name}' because it is a system database.")
            Using c = Master()
                Exec(c, "DELETE FROM sysdatabases WHERE name = $p0", name)
            End Using
            If File.Exists(db.Item2) Then File.Delete(db.Item2)
        End SyncLock
    End Sub

    ''' <summary>BACKUP DATABASE … TO DISK: a copy of the database file made by SQLite's backup.</summary>
    Public Shared Sub Backup(name As String, disk As String)
        Dim db = Find(name)
        If db Is Nothing Then Throw New SqlError(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.")
        Dim f = LocalPath(disk)
        Try
            If IO.Path.GetDirectoryName(f) <> "" Then Directory.CreateDirectory(IO.Path.GetDirectoryName(f))
            If File.Exists(f) Then File.Delete(f)
            Using src = Open(db.Item2), dst = Open(f)
                src.BackupDatabase(dst)
            End Using
        Catch ex As Exception When Not TypeOf ex Is SqlError
            Throw New SqlError(3201, $"Cannot open backup device '{disk}'. Operating system error 5({ex.Message}).")
        End Try
    End Sub

    ''' <summary>RESTORE DATABASE … FROM DISK: the backup copied back into the database file.</summary>
    Public Shared Sub Restore(name As String, disk As String, replace As Boolean)
        Dim f = LocalPath(disk)
        If Not File.Exists(f) Then Throw New SqlError(3201, $"Cannot open backup device '{disk}'. Operating system error 2(The system cannot find the file specified.).")
        Dim db = Find(name)
        If db IsNot Nothing AndAlso Not replace Then Throw New SqlError(3159, $"The tail of the log for the database ""{name}"" has not been backed up. Use WITH REPLACE to overwrite the contents of the log.")
        If db Is Nothing Then Create(name, Nothing) : db = Find(name)
        Try
            Using src = Open(f), dst = Open(db.Item2)
                Exec(src, "SELECT count(*) FROM sqlite_master")
                src.BackupDatabase(dst)
            End Using
        Catch ex As SqliteException
            Throw New SqlError(3241, $"The media family on device '{disk}' is incorrectly formed. SQL Server cannot process this media family.")
        End Try
    End Sub

    ''' <summary>A path as the client wrote it (backslashes, maybe a drive letter), on this machine.</summary>
    Public Shared Function LocalPath(p As String) As String
        If p Is Nothing Then Return ""
        Dim s = p.Replace("\"c, "/"c)
        If s.Length >= 2 AndAlso s(1) = ":"c Then s = s.Substring(2)
        Return s
    End Function
End Class
