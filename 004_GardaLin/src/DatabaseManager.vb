' Creates, fills, attaches, detaches and drops SQL Server databases and runs statements and
' queries against them, using server and credentials from the shared settings or from the
' constructor. Statements go through ExecuteSQL and reads through executeQuery, and both use one
' Shared SqlConnection that is created on first use, switched to the target database with
' ChangeDatabase on each call and closed afterwards. Script files are split on GO lines and run
' batch by batch, with progress sent to Common.Status.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Data
Imports Lanlerix.Common


Public Class DatabaseManager
    Private _ServerName As String
    Private _Auth As Boolean
    Private _Login As String
    Private _passwd As String
    ''' <summary>
    ''' Shared by every instance: whichever instance creates it first fixes the server and
    ''' credentials used by all later calls, until CloseConnection sets it back to Nothing.
    ''' </summary>
    Private Shared connection As SqlConnection = Nothing

    Public Sub New()
        Dim com As New Common
        Dim sett As Common.structSettings = Common.GetSettings()
        _ServerName = sett.ServerName
        _Auth = sett.Auth
        _Login = sett.Login
        _passwd = sett.Password
    End Sub

    Public Sub New(ByVal ServerName As String, ByVal Auth As Boolean, ByVal Login As String, ByVal Passwd As String)
        _ServerName = ServerName
        _Auth = Auth
        _Login = Login
        _passwd = Passwd
    End Sub


    Private Shared Function QuoteName(ByVal Name As String) As String
        ' Brackets an identifier and doubles any closing bracket inside it, so "a]b" becomes
        ' "[a]]b]".
        Return "[" & Replace(Name, "]", "]]") & "]"
    End Function

    Private Shared Function QuoteText(ByVal Text As String) As String
        ' Doubles single quotes for use inside a quoted T-SQL literal, so "O'Neil" becomes
        ' "O''Neil"; the caller supplies the surrounding quotes.
        Return Replace(Text, "'", "''")
    End Function


    Public Sub CreateDB(ByVal DbName As String, ByVal DbPath As String, ByVal SqlFileName As String)
        Dim Sql As String = "CREATE DATABASE " & QuoteName(DbName)
        ' DbPath is joined directly to the name, so it must end with a path separator: "D:\Data\"
        ' and "Firma1" give "D:\Data\Firma1_dat.mdf", matching the _dat.mdf suffix that AttachDB
        ' strips when looking for a log file.
        Sql += " ON (NAME='" & QuoteText(DbName) & "',FILENAME='" & QuoteText(DbPath) & QuoteText(DbName) & "_dat.mdf')"
        ' ExecuteSQL reports its own errors; its Boolean result is ignored here and the script
        ' file runs either way.
        ExecuteSQL("master", Sql)
        ExecuteSqlFile(DbName, SqlFileName)
    End Sub

    Public Sub CreateDB(ByVal DbName As String, ByVal SqlFileName As String)
        Dim Sql As String = "CREATE DATABASE " & QuoteName(DbName)
        ExecuteSQL("master", Sql)
        ExecuteSqlFile(DbName, SqlFileName)
    End Sub



    ''' <summary>
    ''' Wypełnienie bazy
    ''' </summary>
    Public Sub FillDB(ByVal DbName As String, ByVal SqlFileName As String)
        ExecuteSqlFile(DbName, SqlFileName)
    End Sub



    Private Sub ExecuteSqlFile(ByVal DbName As String, ByVal SqlFileName As String)
        Dim Sql As String = ReadSQl(SqlFileName)
        Dim i As Integer, Result As Boolean = False
        ' Batches are separated by a line holding only GO, with the platform's newline on both
        ' sides.
        Dim Sep As String = Environment.NewLine + "GO" + Environment.NewLine
        Dim ar As New ArrayList
        ' Only text before a separator is collected, so a script's last batch runs only if it is
        ' also followed by a GO line.
        While Sql.IndexOf(Sep, 0) > 0
            Dim s As String = Sql.Substring(0, Sql.IndexOf(Sep, 0))
            ar.Add(s)
            Sql = Sql.Substring(Sql.IndexOf(Sep, 0) + Sep.Length)
        End While

        For i = 0 To ar.Count - 1
            ' A failed batch shows its message through ExecuteSQL and the loop carries on; Result
            ' keeps only the last outcome.
            Result = ExecuteSQL(DbName, ar(i).Trim)
            ' Percent done after each batch; with three batches this reports 33, 67 and 100.
            Common.Status.ShowMessage("", CInt((i + 1) / ar.Count * 100))
        Next
    End Sub


    Public Function DeleteDB(ByVal DbName As String) As Boolean
        ' An empty or blank name counts as success without contacting the server.
        If DbName.Trim = "" Then Return True
        Console.WriteLine("Delete:   " & DbName)
        Dim connectionString As String = getConnectionString("master")
        Dim Result As Boolean = True
        Try
            ' Run from master, because ExecuteSQL switches the shared connection to the given
            ' database and SQL Server will not drop the database the session is using.
            Result = ExecuteSQL("master", "DROP DATABASE " & QuoteName(DbName))
        Catch
            Result = False
        End Try

        Return Result
    End Function

    Public Function AttachDB(ByVal DbName As String, ByVal FileNameMdf As String) As Boolean
        Dim Result As Boolean
        Dim Sql As String
        Dim FileNameMdfLdf As String
        Dim FileNameMdfLogLdf As String

        Sql = "EXEC sp_attach_db @dbname = N'" & QuoteText(DbName) & "', "
        Sql += "@filename1 = N'" & QuoteText(FileNameMdf) & "'"
        ' Two log names are tried: for "C:\db\abc_dat.mdf", removing the last 7 characters gives
        ' "C:\db\abc_log.ldf" and removing the last 4 gives "C:\db\abc_dat_log.ldf"; a path
        ' shorter than 7 characters makes Remove throw.
        FileNameMdfLdf = FileNameMdf.Remove(FileNameMdf.Length - 7, 7) & "log.ldf"
        FileNameMdfLogLdf = FileNameMdf.Remove(FileNameMdf.Length - 4, 4) & "_log.ldf"
        ' Each log name is added only if File.Exists finds it; with neither present, only the data
        ' file is passed to sp_attach_db.
        If System.IO.File.Exists(FileNameMdfLdf) Then
            Sql += ", @filename2 = N'" & QuoteText(FileNameMdfLdf) & "'"
        End If
        If System.IO.File.Exists(FileNameMdfLogLdf) Then
            Sql += ", @filename2 = N'" & QuoteText(FileNameMdfLogLdf) & "'"
        End If
        Result = ExecuteSQL("master", Sql)
        Return Result
    End Function


    Public Function DetachDB(ByVal DbName As String, Optional ByVal ShowError As Boolean = True) As Boolean
        If DbName.Trim = "" Then Return True
        ' ShowError False suppresses only the message box; the failure is still traced and
        ' returned as False.
        Return ExecuteSQL("master", "sp_detach_db '" & QuoteText(DbName) & "'", ShowError)
    End Function


    Private Function ReadSQl(ByVal FileName As String) As String
        Try
            Dim Str As New System.IO.StreamReader(FileName)
            Dim Buffer As String = Str.ReadToEnd()
            Str.Close()
            Return Buffer
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Console.WriteLine(ex.StackTrace)
            Throw
        End Try
    End Function

    Public Function getConnection() As SqlConnection
        If connection Is Nothing Then
            ' An empty name leaves initial catalog out of the connection string; if ExecuteSQL or
            ' executeQuery created the shared connection first, that one is returned instead.
            Dim connectionString As String = getConnectionString("")
            connection = New SqlConnection(connectionString)
        End If
        Return connection
    End Function

    Public Shared Sub CloseConnection()
        If Not connection Is Nothing Then
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
            ' After the reset, the next ExecuteSQL, executeQuery or getConnection builds a fresh
            ' connection from its own instance's settings.
            connection = Nothing
        End If
    End Sub

    Public Function ExecuteSQL(ByVal DatabaseName As String, _
                                ByVal Sql As String, Optional ByVal ShowError As Boolean = True) As Boolean
        If connection Is Nothing Then
            Dim connectionString As String = getConnectionString(DatabaseName)
            connection = New SqlConnection(connectionString)
        End If

        Dim command As SqlCommand = New SqlCommand(Sql, connection)

        Dim success As Boolean = True
        Try
            If command.Connection.State <> ConnectionState.Open Then
                command.Connection.Open()
            End If
            ' Switches on every call, because the shared connection may have been created with
            ' another database as its initial catalog.
            command.Connection.ChangeDatabase(DatabaseName)
            command.ExecuteNonQuery()
        Catch ex As Exception
            Dim sTitle As String = "DatabaseName=" & DatabaseName & ", Sql=" & Sql
            TRACES.TraceError("DatabaseManager: ExecuteSQL", sTitle, ex)
            If ShowError Then MsgBox(ex.Message & vbCrLf & vbCrLf & "Sql source:" & vbCrLf & Sql, MsgBoxStyle.Critical, "DatabaseManager.ExecuteSql")
            success = False
        Finally
            If command.Connection.State = ConnectionState.Open Then
                ' Leaves the connection closed between calls, which matches executeQuery opening
                ' it without checking its state.
                command.Connection.Close()
            End If
        End Try
        Return success
    End Function

    Public Function GetDatabases() As DataTable
        ' sysdatabases lives in master; each row holds a database name and its primary file path.
        Dim SQLCmd As String = "select name, filename from sysdatabases"
        SQLCmd += " ORDER BY name"

        Dim result As DataTable = Me.executeQuery(SQLCmd, "master")
        Return result
    End Function

    Public Function executeQuery(ByVal query As String, ByVal dbName As String) As DataTable
        Dim connectionString As String
        If connection Is Nothing Then
            connectionString = getConnectionString(dbName)
            connection = New SqlConnection(getConnectionString(dbName))
        End If

        Dim queryResults As New DataTable
        Try
            connection.Open()
            connection.ChangeDatabase(dbName)
            Dim cmd As New SqlCommand(query, connection)
            Dim da As New SqlDataAdapter
            da.SelectCommand = cmd
            da.Fill(queryResults)

        Catch sqle As SqlException
            Dim sTitle As String = "dbName=" & dbName & ", query=" & query
            TRACES.TraceError("DatabaseManager: executeQuery", sTitle, sqle.GetBaseException)
            ' The original error goes only to the trace, and callers receive a plain Exception
            ' with a Polish message; exceptions of any other type propagate unchanged after
            ' Finally closes the connection.
            Throw New Exception("Niepomyślny odczyt z bazy danych")
        Catch ioe As InvalidOperationException
            Dim sTitle As String = "dbName=" & dbName & ", query=" & query
            TRACES.TraceError("DatabaseManager: executeQuery", sTitle, ioe.GetBaseException)
            Throw New Exception("Brak połączenia z bazą danych")
        Finally
            connection.Close()
        End Try

        Return queryResults
    End Function

    Public Function getConnectionString(ByVal dbName As String) As String
        Dim connectionString As String
        ' An empty name omits initial catalog, so the login's default database is used; Auth False
        ' selects integrated security and True a SQL login with the stored password.
        If dbName.Length = 0 Then
            If Not _Auth Then
                connectionString = "data source=" + _ServerName + ";" + _
                                "integrated security=SSPI;" + _
                                "persist security info=False;" + _
                                "user id=" & _Login & ";" + _
                                "packet size=4096"
            Else
                connectionString = "data source=" + _ServerName + ";" + _
                                "password=" & _passwd & ";" + _
                                "persist security info=True;" + _
                                "user id=" & _Login & ";" + _
                                "packet size=4096"
            End If
        Else
            If Not _Auth Then
                connectionString = "data source=" & _ServerName & ";" + _
                                "integrated security=SSPI;" + _
                                "initial catalog=" + dbName + ";" + _
                                  "persist security info=False;" + _
                               "user id=" & _Login & ";" + _
                               "packet size=4096"
            Else
                connectionString = "data source=" & _ServerName & ";" + _
                                "password=" & _passwd & ";" + _
                                "initial catalog=" + dbName + ";" + _
                                 "persist security info=True;" + _
                               "user id=" & _Login & ";" + _
                               "packet size=4096"
            End If
        End If
        Return connectionString
    End Function


    Public Function ReadDescription(ByVal DbName As String, ByRef Type As DbManager.enProgram, ByRef Version As String) As Boolean
        'zwraca typ bazy danych
        Dim Result As Boolean = True, dr As DataRow
        Type = DbManager.enProgram.NotSet
        Version = ""
        ' Exceptions from executeQuery are not caught here, so a missing DESCRIPTION table reaches
        ' the caller; an empty table returns False with Type NotSet and Version empty.
        Dim dt As DataTable = executeQuery("SELECT * FROM DESCRIPTION", DbName)
        If dt.Rows.Count = 0 Then Return False
        dr = dt.Rows(0)
        Dim sTypeDB As String = ADONET.CorrectNull(dr("type"), "").ToString().Trim()
        Version = ADONET.CorrectNull(dr("version"), "").ToString().Trim()
        ' Matching ignores case and surrounding spaces: " KPiR " gives KPiR and True, while any
        ' unlisted type gives NotSet and False.
        Select Case sTypeDB.Trim.ToLower
            Case "firma" : Type = DbManager.enProgram.Firma
            Case "kadry" : Type = DbManager.enProgram.Kadry
            Case "kpir" : Type = DbManager.enProgram.KPiR
            Case "magazyn" : Type = DbManager.enProgram.Magazyn
            Case "fakturowanie" : Type = DbManager.enProgram.Fakturowanie
            Case Else : Type = DbManager.enProgram.NotSet : Result = False
        End Select
        Return Result
    End Function


    ''' <summary>
    ''' Funkcja zwracająca liczbę wierszy w tabeli
    ''' </summary>
    ''' <param name="dt">tabela</param>
    ''' <returns>liczba wierszy. 0 jeżeli nie ma żadnych</returns>
    Public Shared Function DTRowCount(ByRef dt As DataTable) As Integer
        ' Both a missing table and a missing Rows collection count as zero rows.
        If IsNothing(dt) Then
            Return 0
        Else
            If IsNothing(dt.Rows) Then
                Return 0
            Else
                Return dt.Rows.Count()
            End If
        End If
    End Function


End Class
