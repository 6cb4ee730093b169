' Keeps SQL Server connection settings in the local-machine registry and builds the database
' helpers on them. GetSettings reads the values with defaults and SaveSettings writes them back.
' TestServer, both GetConnectionString functions, CreateCommonDatabase, DatabasesList and
' DatabaseGetTables each start from a fresh GetSettings call, so a value saved to the registry is
' used on the next call. TestServer and DatabasesList list the server's databases through
' DatabaseManager, and DatabaseGetTables lists tables through SQLDMO. TestServer and DatabasesList
' catch connection errors, show them to the user and return a result. CreateCommonDatabase only
' disposes its status window and lets CreateDB failures propagate.
Imports System.Data.SqlClient
Imports SQLDMO
Imports System.IO

Public Class Common

    ''' <summary>
    ''' Progress window shared by the class. CreateCommonDatabase assigns a new one on each call and
    ''' disposes it in its Finally block, so it is only usable during that call.
    ''' </summary>
    Public Shared Status As Lanlerix.frmMessage
    Enum enZabezpieczenia
        Windows = 0
        SqlSerwer = 1
    End Enum

    ''' <summary>
    ''' Checks a database name and shows the user the first problem found, returning True only if
    ''' every test passes. For example, "1abc" fails the digit test and "ab-c" fails on '-'.
    ''' </summary>
    Public Shared Function NazwaOK(ByVal Nazwa As String) As Boolean
        NazwaOK = True
        ' The empty test must come first, because Substring(0, 1) on an empty string would throw;
        ' Nothing also compares equal to "" here.
        If Nazwa = "" Then
            MsgBox("Brak nazwy", MsgBoxStyle.Information)
            NazwaOK = False
        ElseIf IsNumeric(Nazwa.Substring(0, 1)) Then
            MsgBox("Nazwa bazy musi rozpoczynać się od litery", MsgBoxStyle.Information)
            NazwaOK = False
        Else
            Dim Znak As String
            Dim NieDozwolone As String = "@#$%^&*()-+{}[]<>?/\:'.,;'!"""
            ' Checks the forbidden characters in string order and exits at the first one found, so
            ' only one message is shown even when several occur.
            For cnt As Integer = 0 To NieDozwolone.Length - 1
                Znak = NieDozwolone.Substring(cnt, 1)
                If Nazwa.IndexOf(Znak) <> -1 Then
                    MsgBox("W nazwie bazy nie może być znaku '" & Znak & "'", MsgBoxStyle.Information)
                    NazwaOK = False
                    Exit Function
                End If
            Next
        End If
    End Function


    ''' <summary>
    ''' Default used by GetSettings when no Password is stored. It is non-empty only for the
    ''' server name CalritixPro.
    ''' </summary>
    Public Shared ReadOnly Property SAPWD(ByVal ServerName As String) As String
        Get
            If ServerName = "CalritixPro" Then Return "YOUR_SA_PASSWORD" Else Return ""
        End Get
    End Property

    ''' <summary>
    ''' Mirrors the values kept under HKLM\SOFTWARE\Calritix.
    ''' </summary>
    Structure structSettings
        Public ServerName As String
        ''' <summary>
        ''' True only when Authorization is exactly 1; 0 or any other stored number gives False.
        ''' </summary>
        Public ReadOnly Property Auth() As Boolean
            Get
                Return IIf(Authorization = 1, True, False)
            End Get
        End Property
        Public Authorization As Integer
        Public Login As String
        Public Password As String
        Public CommonDbName As String
        Public CommonDataPath As String
        Public ShowAllDB As Integer

    End Structure

    ''' <summary>
    ''' Missing values fall back to defaults: server CalritixPro, Authorization 0, login sa,
    ''' ShowAllDB 1.
    ''' </summary>
    Shared Function GetSettings() As structSettings
        ' Nothing is cached: each call reads every value from the registry again.
        Dim rc As structSettings
        With rc
            .ServerName = Lanlerix.Common.Registry.GetLocalMachineKeyValue("SOFTWARE\Calritix", "ServerName", "CalritixPro")
            .Authorization = Lanlerix.Common.Registry.GetLocalMachineKeyValue("SOFTWARE\Calritix", "Authorization", 0)
            .Login = Lanlerix.Common.Registry.GetLocalMachineKeyValue("SOFTWARE\Calritix", "Login", "sa")
            Dim DefaultPasswd = ""
            ' ServerName must be read before Password, because the Password default comes from
            ' SAPWD of that server name. On a new structure ServerName is Nothing, so swapping the
            ' lines would always give the other-server default.
            .Password = Lanlerix.Common.Registry.GetLocalMachineKeyValue("SOFTWARE\Calritix", "Password", SAPWD(.ServerName))
            .CommonDbName = Lanlerix.Common.Registry.GetLocalMachineKeyValue("SOFTWARE\Calritix", "CommonDbName", "CalritixCommon")
            .CommonDataPath = Lanlerix.Common.Registry.GetLocalMachineKeyValue("SOFTWARE\Calritix", "DataPath", "\CalritixPro\CommonData\")
            .ShowAllDB = Lanlerix.Common.Registry.GetLocalMachineKeyValue("SOFTWARE\Calritix", "ShowAllDB", 1)
        End With
        Return rc
    End Function

    ''' <summary>
    ''' Writes all seven fields under the value names GetSettings reads (CommonDataPath is stored as
    ''' DataPath). Auth is derived from Authorization and is not stored.
    ''' </summary>
    Shared Sub SaveSettings(ByVal NewValue As structSettings)
        With NewValue
            Lanlerix.Common.Registry.SetLocalMachineKeyValue("SOFTWARE\Calritix", "ServerName", .ServerName)
            Lanlerix.Common.Registry.SetLocalMachineKeyValue("SOFTWARE\Calritix", "Authorization", .Authorization)
            Lanlerix.Common.Registry.SetLocalMachineKeyValue("SOFTWARE\Calritix", "Login", .Login)
            Lanlerix.Common.Registry.SetLocalMachineKeyValue("SOFTWARE\Calritix", "Password", .Password)
            Lanlerix.Common.Registry.SetLocalMachineKeyValue("SOFTWARE\Calritix", "CommonDbName", .CommonDbName)
            Lanlerix.Common.Registry.SetLocalMachineKeyValue("SOFTWARE\Calritix", "DataPath", .CommonDataPath)
            Lanlerix.Common.Registry.SetLocalMachineKeyValue("SOFTWARE\Calritix", "ShowAllDB", .ShowAllDB)
        End With
    End Sub

    ''' <summary>
    ''' Updates only the ShowAllDB value and leaves the other stored settings as they are.
    ''' </summary>
    Shared Sub SaveSettings_ShowAllDB(ByVal sShowAllDB As Integer)
        Lanlerix.Common.Registry.SetLocalMachineKeyValue("SOFTWARE\Calritix", "ShowAllDB", sShowAllDB)
    End Sub

    ''' <summary>
    ''' ConnectionFailure means no connection or no database rows. ConnectionOKBazaFailure means
    ''' rows were listed but none had the name. ConnectionOKBazaOk means a row matched.
    ''' </summary>
    Enum TestServerResult
        ConnectionFailure
        ConnectionOKBazaOk
        ConnectionOKBazaFailure
    End Enum

    ''' <summary>
    ''' Auth True (Authorization 1) becomes SqlSerwer, anything else Windows. This always checks
    ''' for CalritixCommon, not the configured CommonDbName.
    ''' </summary>
    Shared Function TestServer() As TestServerResult
        Dim settings As structSettings
        Dim zabezpieczenia As enZabezpieczenia

        settings = GetSettings()
        zabezpieczenia = IIf(settings.Auth = True, enZabezpieczenia.SqlSerwer, enZabezpieczenia.Windows)

        Return TestServer(settings.ServerName, settings.Login, settings.Password, zabezpieczenia, "CalritixCommon")
    End Function

    ''' <summary>
    ''' Connects with the given credentials and reports how far it got. The result starts as
    ''' ConnectionFailure and becomes ConnectionOKBazaFailure once at least one database row exists.
    ''' It becomes ConnectionOKBazaOk if any row's name matches. An exception keeps whatever value
    ''' was reached, is traced and shown in a message box, and is not rethrown.
    ''' </summary>
    Shared Function TestServer(ByVal server As String, ByVal login As String, ByVal passwd As String, ByVal zabezpieczenia As enZabezpieczenia, Optional ByVal DatabaseName As String = "CalritixCommon") As TestServerResult
        Dim rc As TestServerResult = TestServerResult.ConnectionFailure
        Dim sDatabasesList As String = ""
        Dim CloseQuiet As Boolean

        Try


            ' True exactly for SQL Server authentication. It goes into the same constructor
            ' position where the other callers pass settings.Auth.
            CloseQuiet = IIf(zabezpieczenia = enZabezpieczenia.SqlSerwer, True, False)

            Dim DbMgr As New DatabaseManager(server, CloseQuiet, login, passwd)

            TRACES.TraceProcStart("TestServer: CloseConnection")
            ' The shared connection is closed after the manager is built and before the database
            ' list is queried; each step is traced on its own.
            DatabaseManager.CloseConnection()
            TRACES.TraceProcEnd("TestServer: CloseConnection")

            Dim dt As DataTable

            TRACES.TraceProcStart("TestServer: GetDatabases")
            dt = DbMgr.GetDatabases()
            TRACES.TraceProcEnd("TestServer: GetDatabases")

            Dim dbCnt As Integer = DatabaseManager.DTRowCount(dt)
            TRACES.Trace("TestServer: dbCnt=" & CType(dbCnt, String))
            ' A server that returns no database rows is reported the same way as a failed
            ' connection.
            If dbCnt < 1 Then Return rc

            rc = TestServerResult.ConnectionOKBazaFailure
            ' Both sides are upper-cased, so "calritixcommon" matches "CalritixCommon".
            DatabaseName = DatabaseName.ToUpper()

            ' Every row is appended to sDatabasesList for the trace, even after a match. For
            ' example, rows "master" and "Sales" with DatabaseName "sales" end as
            ' ConnectionOKBazaOk with both rows listed.
            For Each dr As DataRow In dt.Rows
                Dim Name As String
                Dim FileName As String
                Dim dbName As String

                Name = dr("name").ToString()
                FileName = dr("filename").ToString()

                If sDatabasesList <> "" Then sDatabasesList &= vbNewLine
                sDatabasesList &= "'" & Name & "', '" & FileName & "'"

                dbName = Name.ToUpper()
                If dbName = DatabaseName Then rc = TestServerResult.ConnectionOKBazaOk
            Next


        Catch ex As Exception
            Dim sTraceParams As String
            sTraceParams = "server=" & server
            sTraceParams &= vbNewLine & "login=" & login
            ' The password is written as asterisks, not its value; the message box below also
            ' shows only the server and login.
            sTraceParams &= vbNewLine & "passwd=" & "***"
            sTraceParams &= vbNewLine & "Zabezpieczenia=" & zabezpieczenia.ToString()
            sTraceParams &= vbNewLine & "DatabaseName=" & DatabaseName
            TRACES.TraceError("TestServer", sTraceParams, ex)

            Dim msg As String
            msg = "Połączenie z " & server & " nie powiodło się" & vbNewLine & vbNewLine
            msg &= "Opis błędu: " & ex.Message & vbNewLine & vbNewLine
            msg &= "CN: " & server & "; " & login

            MsgBox(msg, vbCritical Or MsgBoxStyle.OkOnly, "Sql serwer (TestServer)")
        End Try


        ' These traces run after both success and a caught exception. DatabaseName shows the
        ' upper-cased form if the failure came after the upper-casing.
        TRACES.Trace("TestServer(" & DatabaseName & "), rc=" & rc.ToString())
        TRACES.Trace("TestServer: db list:" & vbNewLine & sDatabasesList)

        Return rc
    End Function

    ''' <summary>
    ''' Builds a connection string for any named database on the configured server, using the
    ''' configured authentication and credentials.
    ''' </summary>
    Shared Function GetConnectionString(ByVal DatabaseName As String) As String
        Dim settings As structSettings
        settings = GetSettings()
        Return Lanlerix.Common.ADONET.BuildConnection(settings.ServerName, DatabaseName, settings.Auth, settings.Login, settings.Password)
    End Function


    ''' <summary>
    ''' Like GetConnectionString, but targets the configured CommonDbName from the registry.
    ''' </summary>
    Shared Function GetConnectionStringCalritixCommon() As String
        Dim settings As structSettings
        settings = GetSettings()
        Return Lanlerix.Common.ADONET.BuildConnection(settings.ServerName, settings.CommonDbName, settings.Auth, settings.Login, settings.Password)
    End Function


    ''' <summary>
    ''' Builds the common database from calritixcommon.sql beside this assembly. If the .mdf is
    ''' missing, it detaches any leftover entry and creates the database. If the file exists, it
    ''' recreates only when UsunBaze is set and the user confirms; otherwise it shows an error.
    ''' </summary>
    Shared Sub CreateCommonDatabase(Optional ByVal UsunBaze As Boolean = False)

        ' The window is created before the Try, so the Finally can dispose it even when CreateDB
        ' throws.
        Status = New Lanlerix.frmMessage
        Status.ShowMessage("Trwa tworzenie systemowych baz danych (CalritixCommon) ...", 1)
        Try

            Dim settings As structSettings
            settings = GetSettings()
            ' The database is created and saved as CalritixCommon, whatever name was configured,
            ' since TestServer looks for that name.
            settings.CommonDbName = "CalritixCommon"

            Dim dbmgr As New DatabaseManager(settings.ServerName, settings.Auth, settings.Login, settings.Password)

            Dim ScriptFileName As String
            ' CurrentDirectory ends in a backslash, so the script file name can be appended
            ' directly.
            ScriptFileName = MyApplication.CurrentDirectory() & "calritixcommon.sql"

            Dim path As String
            Dim CommonDBFileName As String
            Dim exist As Boolean

            ' For example, "C:\Program Files" + "\CalritixPro\CommonData\" gives the file
            ' "C:\Program Files\CalritixPro\CommonData\CalritixCommon_dat.mdf".
            path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & settings.CommonDataPath
            CommonDBFileName = path & settings.CommonDbName & "_dat.mdf"

            ' The choice rests on the .mdf file existing on this machine's disk, not on whether
            ' the server lists the database.
            exist = System.IO.File.Exists(CommonDBFileName)
            If Not exist Then
                Try
                    ' A server entry may remain for a missing file, so a detach is tried first.
                    ' Any detach error is swallowed so the create step still runs.
                    dbmgr.DetachDB(settings.CommonDbName, False)
                Catch
                End Try

                dbmgr.CreateDB(settings.CommonDbName, path, ScriptFileName)
                ' Settings are saved only after CreateDB returns. If CreateDB throws, the registry
                ' is left unchanged and the exception propagates to the caller.
                SaveSettings(settings)
            Else
                If UsunBaze Then
                    If MsgBox("Baza znajduje się na dysku." & vbCrLf & "Usunąć bazę ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "CalritixCommon") = MsgBoxResult.Yes Then
                        'USUWANIE BAZY
                        Try
                            ' Detach comes before deleting, and its errors are ignored just as in
                            ' the missing-file branch.
                            dbmgr.DetachDB(settings.CommonDbName, False)
                        Catch
                        End Try

                        Try

                            ' Both deletions share one Try, so if the .mdf cannot be deleted the
                            ' .ldf is not tried. Either failure is ignored and CreateDB still
                            ' runs.
                            File.Delete(path & settings.CommonDbName & "_dat.mdf")
                            File.Delete(path & settings.CommonDbName & "_log.ldf")

                        Catch
                        End Try

                        dbmgr.CreateDB(settings.CommonDbName, path, ScriptFileName)
                        SaveSettings(settings)
                    End If
                Else
                    ' Without UsunBaze an existing file is never replaced. The message shows the
                    ' folder and database name without the _dat.mdf suffix.
                    MsgBox("Plik z bazą znajduje się już na dysku. (" & path & settings.CommonDbName & ")", MsgBoxStyle.Critical, "BŁĄD")
                End If
            End If

            ' This final progress text is shown also when the user declines deletion or after the
            ' existing-file error.
            Status.ShowMessage("Zakończono ...", 100)
        Finally
            Status.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Returns one line per database: the name, a tab, the file name and a newline. An empty string
    ''' means either no databases or a failed connection, which has already been shown to the user.
    ''' </summary>
    Shared Function DatabasesList() As String

        Dim settings As structSettings = GetSettings()
        Dim rc As String = ""

        Try
            Dim DbMgr As New DatabaseManager(settings.ServerName, settings.Auth, settings.Login, settings.Password)

            DatabaseManager.CloseConnection()
            Dim dt As DataTable = DbMgr.GetDatabases
            Dim dbCnt As Integer = DatabaseManager.DTRowCount(dt)
            If dbCnt < 1 Then Return rc

            For Each dr As DataRow In dt.Rows
                Dim line As String
                line = dr("name").ToString() & vbTab & dr("filename").ToString()
                rc &= line & vbNewLine
            Next

        Catch ex As Exception
            Dim sTraceParams As String
            sTraceParams = "server=" & settings.ServerName
            TRACES.TraceError("DatabasesList", sTraceParams, ex)

            Dim msg As String
            msg = "Połączenie z " & settings.ServerName & " nie powiodło się" & vbNewLine & vbNewLine
            msg &= "Opis błędu: " & ex.Message
            MsgBox(msg, vbCritical Or MsgBoxStyle.OkOnly, "Sql serwer (DatabasesList)")
        End Try

        Return rc

    End Function


    ''' <summary>
    ''' Returns the names of the non-system tables of one database, matching its name
    ''' case-insensitively. The connection uses the server and credentials from GetSettings; the
    ''' ServerName argument appears only in the trace and message texts. When the connection or the
    ''' database lookup fails, the collection comes back empty.
    ''' </summary>
    Shared Function DatabaseGetTables(ByVal ServerName As String, ByVal DatabaseName As String) As Collection

        Dim settings As structSettings = GetSettings()
        Dim rc As New Collection

        Dim sq As SQLDMO.SQLServer = Nothing
        Try
            sq = New SQLDMO.SQLServerClass
        Catch ex As Exception
            MsgBox("Nie można uzyskać połączenia z SQLDMO", MsgBoxStyle.Information, "Microsoft compliance")
        End Try

        Try
            ' Secure (Windows) login is chosen unless both Login and Password are non-empty; both
            ' are still passed to Connect.
            sq.LoginSecure = IIf((settings.Login <> "" And settings.Password <> ""), False, True)
            sq.Connect(settings.ServerName, settings.Login, settings.Password)
        Catch ex As Exception
            Dim sTraceParams As String
            sTraceParams = "server=" & ServerName
            TRACES.TraceError("DatabaseGetTables", sTraceParams, ex)
            MsgBox("Nie można uzyskać połączenia z serwerem: " & ServerName, vbInformation, "Brak bazy")
            Return rc
        End Try

        Try
            Dim tbName As String

            ' These loops run from 1 to Count, matching SQLDMO's 1-based collections.
            For DBIndex As Integer = 1 To sq.Databases.Count
                If String.Compare(sq.Databases.Item(DBIndex).Name, DatabaseName, True) = 0 Then
                    For tbIndex As Integer = 1 To sq.Databases.Item(DBIndex).Tables.Count
                        tbName = sq.Databases.Item(DBIndex).Tables(tbIndex).Name
                        If sq.Databases.Item(DBIndex).Tables(tbIndex).SystemObject = False Then
                            rc.Add(tbName)
                        End If
                    Next
                    ' On a match the connection is closed and the result is returned at once. The
                    ' not-found message below is reached only when no database name matched.
                    sq.Close()
                    Return rc
                End If
            Next

            Dim Msg As String
            Msg = "Nie znaleziono bazy: " & DatabaseName & "  na serwerze: " & ServerName & vbNewLine

            MsgBox(Msg, vbInformation, "Brak bazy")

        Catch
        End Try

        sq.Close()
        Return rc

    End Function


End Class
