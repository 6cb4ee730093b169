' Lets the user pick, create, delete, attach, detach, describe and archive company databases on a
' SQL Server for the current program module, and returns the chosen database names to the caller.
' A registry table, firmy, in the common database lists each company with its firm database and
' one column per module database. LoadDatabases copies that table into DsGrid1, and the grid's
' hidden columns then supply every Current property. Command-panel clicks go through
' XPanelCommand1_CommandClick to operations that change databases, update firmy through Register
' or Unregister, and refresh the grid with LoadDatabases. Server and credential fields come from
' stored settings in the constructor, before the form loads, and every DatabaseManager the form
' creates shares them.
Imports System.Collections
Imports System.Windows.Forms
Imports System.Data
Imports Lanlerix
Imports Lanlerix.Common

Public Class frmOpenDb

#Region "Properties"
    ''' <summary>
    ''' Selects the module whose database column, script file names, titles and post-attach step the
    ''' form uses. Set it before the form loads, because frmOpenDb_Load builds its command titles
    ''' and view entries from it.
    ''' </summary>
    Dim _Program As DbManager.enProgram
    Public Property Program() As DbManager.enProgram
        Get
            Return _Program
        End Get
        Set(ByVal Value As DbManager.enProgram)
            _Program = Value
        End Set
    End Property

    ''' <summary>
    ''' A value of -1 takes the limit from the licence record, 0 means no limit, and any other value
    ''' is the maximum number of companies that may have this module; TestLicencji applies it.
    ''' </summary>
    Dim _AllowedDatabasesCount As Integer
    Public Property AllowedDatabasesCount() As Integer
        Get
            Return _AllowedDatabasesCount
        End Get
        Set(ByVal Value As Integer)
            _AllowedDatabasesCount = Value
        End Set
    End Property

    ''' <summary>
    ''' Informacja o sposobie tworzenia bazy danych
    ''' </summary>
    Public FillTyp As Integer = -1
#End Region


#Region "Init"
    ''' <summary>
    ''' Settings are read and the server is tested here, before Load runs, so LoadSettings may
    ''' already show the server-selection dialog while the form is being constructed.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        LoadSettings()
    End Sub

#End Region

#Region "init attributes"

    ''' <summary>
    ''' Server, common registry database name and data path, all copied from stored settings by
    ''' LoadRegister and reused for every DatabaseManager this form creates.
    ''' </summary>
    Friend _Server As String = ""
    Dim _Database As String = ""
    Dim _CommonDataPath As String = ""

#End Region

#Region "Init Data"
    ''' <summary>
    ''' When _Auth is True, the form uses a SQL Server login with _Login and _passwd; when False, it
    ''' uses Windows integrated security, both in getConnectionString and in the TestServer call.
    ''' </summary>
    Friend _Auth As Boolean, _Login As String, _passwd As String
    ''' <summary>
    ''' Index of the view panel entry: 0 lists only companies that have this module and 1 lists all
    ''' of them. Load restores it and the view click handler saves it.
    ''' </summary>
    Dim _ShowAllDB As Integer = 0
#End Region

#Region "Result"
    ''' <summary>
    ''' OpenDB fills these just before the form closes with DialogResult.OK; otherwise they stay
    ''' empty, so callers should check the dialog result first.
    ''' </summary>
    Public ProgramDatabaseName As String = ""
    Public FirmaDatabaseName As String = ""
    Public FirmaName As String = ""
    Public FirmaAsDefaultDB As Boolean = False
#End Region

#Region "Modul"
    ''' <summary>
    ''' Display name of the current module, wrapped in single quotes unless False is passed; a
    ''' module name X comes back as 'X'.
    ''' </summary>
    Private ReadOnly Property ProgramModulName(Optional ByVal sAddApostrofy As Boolean = True) As String
        Get
            Dim nazwa As String = DbManager.GetModulName(_Program)
            If sAddApostrofy Then nazwa = "'" & nazwa & "'"
            Return nazwa
        End Get
    End Property

    ''' <summary>
    ''' Adding a full company is subject to the licence limit, while adding only a module to the
    ''' selected company skips that check. The grid is reloaded afterwards, whether or not the
    ''' dialog was confirmed, unless AddDatabase throws.
    ''' </summary>
    Public Sub ShowNew(Optional ByVal OnlyModul As Boolean = False)
        If Not OnlyModul AndAlso Not TestLicencji() Then Exit Sub

        AddDatabase(OnlyModul)
        LoadDatabases()
    End Sub

    ''' <summary>
    ''' Warns and returns False once the number of companies with this module reaches the limit.
    ''' Example: with a limit of 3 and a GetFirmCount of 3, the test 3 &gt;= 3 refuses a fourth
    ''' company; a limit of 0 returns True without querying.
    ''' </summary>
    Private Function TestLicencji() As Boolean
        Dim IleFirm As Integer, IleDozwolonych As Integer
        Dim lic As New cLicencjonowanie(Program)

        IleDozwolonych = _AllowedDatabasesCount
        ' A value of -1 hands the decision to the licence record's company count.
        If IleDozwolonych = -1 Then IleDozwolonych = lic.GetstructLicencja().IleFirm

        If IleDozwolonych = 0 Then Return True

        IleFirm = GetFirmCount()
        If IleFirm >= IleDozwolonych Then
            MsgBox("Zabronione przez warunki licencji!" & vbNewLine & "Dozwolone jest " & CStr(IleDozwolonych) & " firm (jest " & CStr(IleFirm) & ")", MsgBoxStyle.Exclamation, "Licencja")
            Return False
        End If

        Return True
    End Function
#End Region

#Region "Current"
    Private ReadOnly Property CurrentDbFirma() As String
        Get
            ' Each Current property returns an empty string when nothing is selected. The values
            ' come from the hidden columns that LoadDatabases fills: 4 holds the firm database, 5
            ' to 7 the module databases and 8 the registry name.
            If DsGrid1.Items.Count = 0 Or DsGrid1.SelectedItemIndex = -1 Then Return ""
            Return DsGrid1.SelectedItem.Column(4).Trim()
        End Get
    End Property

    Private ReadOnly Property Current_DBProgram() As String
        Get
            If DsGrid1.Items.Count = 0 Or DsGrid1.SelectedItemIndex = -1 Then Return ""
            ' Offsets into the module database columns 5 to 7 by the program's index, so an index
            ' of 1 reads column 6. OpenDB and the selection handler use the same index plus 1 to
            ' reach the Tak/Nie flag columns 1 to 3.
            Return DsGrid1.SelectedItem.Column(5 + DbManager.GetDBProgramIndex(_Program)).Trim()
        End Get
    End Property

    Private ReadOnly Property CurrentDbKadry() As String
        Get
            If DsGrid1.Items.Count = 0 Or DsGrid1.SelectedItemIndex = -1 Then Return ""
            Return DsGrid1.SelectedItem.Column(5).Trim()
        End Get
    End Property

    Private ReadOnly Property CurrentDbKPiR() As String
        Get
            If DsGrid1.Items.Count = 0 Or DsGrid1.SelectedItemIndex = -1 Then Return ""
            Return DsGrid1.SelectedItem.Column(6).Trim()
        End Get
    End Property

    Private ReadOnly Property CurrentDbMagazyn() As String
        Get
            If DsGrid1.Items.Count = 0 Or DsGrid1.SelectedItemIndex = -1 Then Return ""
            Return DsGrid1.SelectedItem.Column(7).Trim()
        End Get
    End Property

    Private ReadOnly Property CurrentFirmaName() As String
        Get
            If DsGrid1.Items.Count = 0 Or DsGrid1.SelectedItemIndex = -1 Then Return ""
            Return DsGrid1.SelectedItem.Column(8).Trim()
        End Get
    End Property

    Private ReadOnly Property CurrentAllModules() As String
        Get
            Dim item As Lanlerix.Controls.dsGrid.dsGridItem
            Dim moduly As String = ""
            If DsGrid1.Items.Count = 0 Or DsGrid1.SelectedItemIndex = -1 Then Return ""

            item = DsGrid1.SelectedItem
            If IsNothing(item) Then Return ""

            ' Flags are compared in lower case, so the Tak written by LoadDatabases matches. Two
            ' flagged modules give their names joined as "A, B".
            If item.Column(1).Trim().ToLower() = "tak" Then
                If moduly <> "" Then moduly &= ", "
                moduly &= DbManager.GetModulName(DbManager.enProgram.Kadry)
            End If
            If item.Column(2).Trim().ToLower() = "tak" Then
                If moduly <> "" Then moduly &= ", "
                moduly &= DbManager.GetModulName(DbManager.enProgram.KPiR)
            End If
            If item.Column(3).Trim().ToLower() = "tak" Then
                If moduly <> "" Then moduly &= ", "
                moduly &= DbManager.GetModulName(DbManager.enProgram.Magazyn)
            End If
            Return moduly
        End Get
    End Property
#End Region

#Region ".. Register"

    ''' <summary>
    ''' Copies the connection and view settings from stored settings into the form's fields.
    ''' ChangeServer calls it again so the newly chosen server replaces the old values.
    ''' </summary>
    Private Sub LoadRegister()
        Dim Settings As Common.structSettings
        
        Settings = Common.GetSettings()
        With Settings
            _Server = .ServerName
            _Database = .CommonDbName
            _CommonDataPath = .CommonDataPath

            _Auth = .Authorization
            _Login = .Login
            _passwd = .Password

            _ShowAllDB = .ShowAllDB
        End With
    End Sub

    Private Sub LoadSettings()
        TRACES.TraceProcStart("frmOpenDb: LoadSettings")

        LoadRegister()

        Dim CheckServer As Common.TestServerResult

        ' Tests the server against the common database name. The loop below repeats only on a
        ' connection failure: each pass lets the user pick another server, and cancelling that
        ' dialog ends the loop.
        CheckServer = Common.TestServer(_Server, _Login, _passwd, IIf(_Auth, Common.enZabezpieczenia.SqlSerwer, Common.enZabezpieczenia.Windows), "CalritixCommon")
        While CheckServer = Common.TestServerResult.ConnectionFailure
            If Not ChangeServer() Then Exit While
            CheckServer = Common.TestServer(_Server, _Login, _passwd, IIf(_Auth, Common.enZabezpieczenia.SqlSerwer, Common.enZabezpieczenia.Windows), "CalritixCommon")

            ' The server answered but the common database is missing, so it is created and its
            ' name is saved to settings; later reads of the settings then point at it.
            If CheckServer = Common.TestServerResult.ConnectionOKBazaFailure Then
                _Database = "CalritixCommon"
                '********
                Common.CreateCommonDatabase(False)

                '********
                Dim structCommon As Common.structSettings = Common.GetSettings()
                structCommon.CommonDbName = "CalritixCommon"
                Common.SaveSettings(structCommon)
                '********
            End If
        End While

        XPanelServer.CaptionText = "Server SQL: " & _Server

        TRACES.TraceProcEnd("frmOpenDb: LoadSettings")
    End Sub

    ''' <summary>
    ''' Returns True only when the server dialog ends with OK. In that case the form re-reads the
    ''' settings, reloads the grid from the new server, updates the command that depends on whether
    ''' the server is remote, and refreshes the caption.
    ''' </summary>
    Private Function ChangeServer() As Boolean
        Dim frmSqlServer1 As New frmSqlServer

        frmSqlServer1.ShowDialog()
        Dim dlgResult As System.Windows.Forms.DialogResult = frmSqlServer1.DialogResult
        frmSqlServer1.Dispose()
        Select Case dlgResult
            Case DialogResult.OK
                ' LoadRegister must run before LoadDatabases; otherwise the grid would be read
                ' with the previous server and credentials.
                LoadRegister()
                '******
                DatabaseManager.CloseConnection()
                LoadDatabases()

                With XPanelCommand1
                    If .Commands.Count > 0 Then
                        ' Commands(11) is addressed by its position in the collection built in
                        ' frmOpenDb_Load, so reordering those Add calls changes which command this
                        ' line toggles.
                        If Me.isRemoteMachine Then .Commands(11).Enabled = False Else .Commands(11).Enabled = True
                    End If
                    .Invalidate()
                End With
                XPanelServer.CaptionText = "Server SQL: " & _Server

                Return True
            Case Else
                Return False
        End Select
    End Function

#End Region

#Region "Open DB"
    ''' <summary>
    ''' If the selected company lacks this module, the user may create it and the form stays open.
    ''' Otherwise the result fields are set and the form closes with OK.
    ''' </summary>
    Private Sub OpenDB()
        If DsGrid1.SelectedItemIndex = -1 Then Exit Sub
        Dim firmaDoPrzeniesienia As Boolean = False
        ' Column 1 plus the program index holds the module's Tak/Nie flag; the text must equal the
        ' Tak that LoadDatabases writes.
        If DsGrid1.SelectedItem.Column(1 + DbManager.GetDBProgramIndex(_Program)) <> "Tak" Then
            Dim result As MsgBoxResult
            result = MsgBox("Czy utworzyć dla tej firmy moduł " & ProgramModulName, MsgBoxStyle.YesNo, "Brak modułu " & ProgramModulName)

            If result = MsgBoxResult.Yes Then ShowNew(True)

        Else
            FirmaDatabaseName = CurrentDbFirma
            ProgramDatabaseName = Current_DBProgram
            FirmaName = CurrentFirmaName
            FirmaAsDefaultDB = chkDefaultDB.Checked
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
#End Region

#Region "Show new"
    ''' <summary>
    ''' An empty name gives a string without an initial catalog, so the login's default database is
    ''' used; otherwise the catalog is set to firma. When _Auth is True the password is embedded,
    ''' and when False SSPI is used.
    ''' </summary>
    Public Function getConnectionString(ByVal firma As String) As String
        If firma.Length = 0 Then
            'jak nie ma bazy, to łącze do centralii
            If Not _Auth Then
                Return "data source=" & _Server & ";integrated security=SSPI;persist security info=False;user id=" & _Login & ";packet size=4096"
            Else
                Return "data source=" & _Server & ";password=" & _passwd & ";persist security info=True;user id=" & _Login & ";packet size=4096"
            End If
        Else
            'łącze do danej bazy!
            If Not _Auth Then
                Return "data source=" & _Server & ";integrated security=SSPI;initial catalog=" & firma & ";persist security info=False;user id=" & _Login & ";packet size=4096"
            Else
                Return "data source=" & _Server & ";password=" & _passwd & ";initial catalog=" & firma & ";persist security info=True;user id=" & _Login & ";packet size=4096"
            End If
        End If
    End Function

    ''' <summary>
    ''' Compares the SQL Server's own name with this computer's name; True means the server runs on
    ''' another machine. An empty result, which executeQuery also returns after an error, counts as
    ''' remote.
    ''' </summary>
    Private Function isRemoteMachine() As Boolean
        Dim machineName As String = Environment.MachineName
        Dim dbMngr As New DatabaseManager(_Server, _Auth, _Login, _passwd)
        Dim nazwaSerwera As String

        ' This new DatabaseManager connection serves only this query, and executeQuery closes it
        ' afterwards.
        Dim tab As DataTable = executeQuery("SELECT @@SERVERNAME", dbMngr.getConnection)
        If tab.Rows.Count = 0 Then Return True
        nazwaSerwera = Convert.ToString(tab.Rows.Item(0).Item(0))

        ' Drops the instance part, so a server named SRV01\SQLEXPRESS is reduced to SRV01 before
        ' the comparison. A name that starts with a backslash is left unchanged, because IndexOf
        ' must be greater than 0.
        If nazwaSerwera.IndexOf("\") > 0 Then
            nazwaSerwera = nazwaSerwera.Substring(0, nazwaSerwera.IndexOf("\"))
        End If
        Console.WriteLine(nazwaSerwera)

        If Trim(nazwaSerwera) = Trim(machineName) Then
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' Runs frmNew, prefilled with the caller's current company name, and on OK copies its names
    ''' back through the ByRef parameters. On cancel the parameters keep the values passed in and
    ''' False is returned.
    ''' </summary>
    Private Function ShowNew(ByRef FirmaName As String, ByRef Programdb As String, ByRef Firmadb As String, ByRef Location As String, ByVal OnlyModul As Boolean, ByRef LokalizacjaDomyslna As Boolean) As Boolean
        ' Holds the isRemoteMachine result. When True, the folder chosen in the dialog is
        ' discarded and Location stays empty, which makes AddDatabase use the CreateDB overload
        ' without a path.
        Dim lokalnyServer As Boolean = Me.isRemoteMachine

        Dim dlg As New frmNew(lokalnyServer)
        Dim bRtn As Boolean = False

        dlg.Program = Me.Program

        dlg.OnlyModul = OnlyModul
        dlg.FirmaName = FirmaName

        dlg.ShowDialog(Me)

        If dlg.DialogResult = DialogResult.OK Then
            FirmaName = dlg.FirmaName
            Firmadb = dlg.FirmaNameDB
            Programdb = dlg.ProgramNameDB
            LokalizacjaDomyslna = dlg.CreateDefaultLocalization
            If lokalnyServer Then
                Location = ""
            Else
                Location = dlg.Lokalizacja
            End If
            Me.FillTyp = dlg.FillTyp
            bRtn = True
        End If
        dlg.Dispose()

        Return bRtn
    End Function

    ''' <summary>
    ''' Opens the connection if needed, fills a new table and always closes the connection in
    ''' Finally, even when the caller opened it, so a caller's ChangeDatabase no longer applies
    ''' afterwards. SQL and connection errors are shown in a message box and an empty table is
    ''' returned, so callers see zero rows instead of an exception.
    ''' </summary>
    Public Function executeQuery(ByVal query As String _
                         , ByVal connection As System.Data.SqlClient.SqlConnection) As DataTable

        Dim dataTable As New DataTable
        Try
            If connection.State = ConnectionState.Closed Then connection.Open()

            Dim sqlCommand As New SqlClient.SqlCommand(query, connection)
            Dim sqlAdapter As New SqlClient.SqlDataAdapter
            sqlAdapter.SelectCommand = sqlCommand
            sqlAdapter.Fill(dataTable)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + vbOKOnly, "Błąd")
        Catch ex As System.InvalidOperationException
            MsgBox("Brak połączenia z bazą danych" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation + vbOKOnly, "Błąd")
        Finally
            connection.Close()
        End Try

        Return dataTable

    End Function

    ''' <summary>
    ''' Returns the number of affected rows, or -1 for statements that report none. Unlike
    ''' executeQuery, it throws a new Exception with a generic message and writes the SQL error only
    ''' to the console; the connection is closed in Finally in every case.
    ''' </summary>
    Public Function executeNonQuery(ByVal query As String _
                                       , ByVal connection As System.Data.SqlClient.SqlConnection) As Integer

        Dim intRetVal As Integer = -1
        Try
            If connection.State = ConnectionState.Closed Then connection.Open()


            Dim sqlCommand As New SqlClient.SqlCommand(query, connection)
            intRetVal = sqlCommand.ExecuteNonQuery()
        Catch ex As SqlClient.SqlException
            Console.WriteLine(ex.Message)
            Console.WriteLine(ex.StackTrace)
            Throw New Exception("Niepomyślny odczyt z bazy danych")
        Catch ex As System.InvalidOperationException
            Throw New Exception("Brak połączenia z bazą danych")
        Finally
            connection.Close()
        End Try

        Return intRetVal
    End Function


    ''' <summary>
    ''' Writes one company's entry to firmy in the common database. With OnlyModul it sets this
    ''' module's column on the row matched by nazwa; otherwise it inserts a new row with the firm
    ''' and module database names. Single quotes are doubled before each value is embedded.
    ''' </summary>
    Private Sub Register(ByVal NazwaFirmy As String, ByVal BazaFirmy As String, ByVal BazaProgramu As String, ByVal OnlyModul As Boolean)
        Dim ConnStr As String, Connection As SqlClient.SqlConnection
        Dim dbMngr As DatabaseManager

        Dim tsql As String
        If OnlyModul Then
            ' The column name is baza_ followed by the lower-case program string; LoadDatabases
            ' reads the columns baza_kadry, baza_kpir and baza_magazyn.
            tsql = "UPDATE firmy SET baza_" & DbManager.GetDBProgramToStringToLower(_Program)
            tsql &= "='" & Replace(BazaProgramu, "'", "''") & "' WHERE nazwa='" & Replace(NazwaFirmy, "'", "''") & "'"

        Else
            tsql = "INSERT INTO firmy (nazwa,baza_firma,"
            tsql &= "baza_" & DbManager.GetDBProgramToStringToLower(_Program)
            tsql &= ") VALUES ('" & Replace(NazwaFirmy, "'", "''") & "','" & Replace(BazaFirmy, "'", "''") & "','" & Replace(BazaProgramu, "'", "''") & "')"
        End If

        ConnStr = getConnectionString(_Database)
        dbMngr = New DatabaseManager(_Server, _Auth, _Login, _passwd)
        Connection = dbMngr.getConnection

        If Connection.State = ConnectionState.Closed Then Connection.Open()

        ' The connection from DatabaseManager is switched to the common database before the
        ' statement runs.
        Connection.ChangeDatabase(_Database)

        executeNonQuery(tsql, Connection)

    End Sub

    ''' <summary>
    ''' Reverses Register. With OnlyModul the module column is set to null, which removes the
    ''' company from the module view and from GetFirmCount; otherwise the whole row is deleted. Any
    ''' exception is written to the console and not rethrown, so callers cannot tell whether the
    ''' change was made.
    ''' </summary>
    Private Sub Unregister(ByVal NazwaFirmy As String, ByVal OnlyModul As Boolean)
        Try
            Dim Connection As SqlClient.SqlConnection
            Dim dbMngr As DatabaseManager

            Dim tsql As String
            If OnlyModul Then
                tsql = "UPDATE firmy SET baza_" & DbManager.GetDBProgramToStringToLower(_Program)
                tsql &= "=null  WHERE nazwa='" & Replace(NazwaFirmy, "'", "''") & "'"
            Else
                tsql = "DELETE FROM firmy WHERE nazwa='"
                tsql &= Replace(NazwaFirmy, "'", "''") & "'"
            End If

            dbMngr = New DatabaseManager(_Server, _Auth, _Login, _passwd)
            Connection = dbMngr.getConnection
            If Connection.State = ConnectionState.Closed Then Connection.Open()

            Connection.ChangeDatabase(_Database)

            executeNonQuery(tsql, Connection)

        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Console.WriteLine(ex.StackTrace)

        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, twice for a whole company, and shows a wait window. It then drops the
    ''' module database or all four databases of the selected company, removes the registry entry
    ''' and reloads the grid.
    ''' </summary>
    Private Sub DeleteDB(ByVal OnlyModul As Boolean)
        If DsGrid1.SelectedItemIndex = -1 Then Exit Sub

        Dim Response As Integer
        If OnlyModul Then
            Response = MsgBox("Jest to operacja nieodwracalna, a dane zostaną bezpowrotnie utracone." & vbNewLine & "Czy mimo to usunąć dane?", vbYesNo + vbQuestion, "Usuwanie")

            If Response = MsgBoxResult.No Then Exit Sub

        Else
            Response = MsgBox("Usunąć firmę " & CurrentFirmaName & " i jej moduły '" & CurrentAllModules & "'?", vbYesNo + vbQuestion, "Usuwanie")

            If Response = MsgBoxResult.No Then Exit Sub

            Response = MsgBox("Uwaga: operacja ta spowoduje utratę wszystkich danych firmy i związanych z nią modułów." & vbNewLine & "Usunąć wszystkie dane?", vbExclamation Or vbYesNo Or vbQuestion, "Ostrzeżenie")

            If Response = MsgBoxResult.No Then Exit Sub

        End If
        ' Common.Status is a shared wait window; it is closed only after LoadDatabases has
        ' finished.
        Common.Status = New Lanlerix.frmMessage
        Common.Status.ShowMessage("Proszę czekać")
        '//
        Dim dbManager1 As New DatabaseManager(_Server, _Auth, _Login, _passwd)
        Dim result As Boolean
        If OnlyModul Then
            result = dbManager1.DeleteDB(Me.Current_DBProgram)
        Else
            ' The three module databases are deleted first, then the firm database. Because result
            ' keeps only the value from the last call, Unregister depends on the firm database
            ' being deleted.
            result = dbManager1.DeleteDB(CurrentDbKadry)
            result = dbManager1.DeleteDB(CurrentDbKPiR)
            result = dbManager1.DeleteDB(CurrentDbMagazyn)
            result = dbManager1.DeleteDB(CurrentDbFirma)
        End If

        If result Then Unregister(CurrentFirmaName, OnlyModul)

        LoadDatabases()
        Common.Status.Close()

    End Sub

    ''' <summary>
    ''' Builds a new company and module database, or only the module for an existing company, from
    ''' SQL scripts in the application directory, then links and registers them. The dialog is
    ''' prefilled from the selection, so in OnlyModul mode FirmaDB names the selected firm database
    ''' that the module is linked to. Exceptions are not caught here; Finally only disposes the wait
    ''' window.
    ''' </summary>
    Friend Function AddDatabase(ByVal OnlyModul As Boolean) As Boolean
        Dim FirmaName As String = CurrentFirmaName, FirmaDB As String = CurrentDbFirma, ProgramDB As String = Current_DBProgram
        Dim Lokalizacja As String = ""
        Dim LokalizacjaDomyslna As Boolean = False

        If Not ShowNew(FirmaName, ProgramDB, FirmaDB, Lokalizacja, OnlyModul, LokalizacjaDomyslna) Then Exit Function

        ' A full company needs a name, and an empty one stops the method before anything is
        ' created.
        If (Not OnlyModul) AndAlso FirmaName = "" Then Exit Function

        Common.Status = New Lanlerix.frmMessage
        Try

            Dim tsql As String
            Dim dbMngr As New DatabaseManager(_Server, _Auth, _Login, _passwd)

            If Not OnlyModul Then
                'firma 

                Common.Status.ShowMessage("Trwa tworzenie bazy danych firmy...")
                tsql = MyApplication.CurrentDirectory() & "firma.sql"
                If Lokalizacja = "" Then
                    dbMngr.CreateDB(FirmaDB, tsql)
                Else
                    dbMngr.CreateDB(FirmaDB, Lokalizacja, tsql)
                End If

                Common.Status.ShowMessage("Trwa wypełnianie bazy danych firmy...")
                ' The firm record is inserted with archiwum set to 0, which is the value
                ' SymbolFirmy filters on later.
                tsql = "INSERT INTO firma (archiwum,nazwa,RODZAJ,JednBudzet,JednPozaBudzet) VALUES (0,'" & Replace(FirmaName, "'", "''") & "',1,0,0)"

                dbMngr.ExecuteSQL(FirmaDB, tsql, True)

                'ustawienie domyślnej lokalizacji bazy
                If LokalizacjaDomyslna Then
                    ' Stores the chosen folder as SQL Server's default data location through
                    ' xp_instance_regwrite in master. Failures are only logged, so the company is
                    ' still created.
                    Try
                        Console.WriteLine("Nowa Lokalizacja:" & Lokalizacja)
                        dbMngr.ExecuteSQL("master", "xp_instance_regwrite N'HKEY_LOCAL_MACHINE',N'Software\Microsoft\MSSQLServer\MSSQLServer',N'DefaultData',REG_SZ,N'" & Replace(Lokalizacja, "'", "''") & "'", True)
                    Catch ex As Exception
                        Console.WriteLine(ex.Message)
                        Console.WriteLine(ex.StackTrace)
                    End Try
                End If
            End If

            'modul
            Common.Status.ShowMessage("Trwa tworzenie bazy danych modułu " & ProgramModulName & "...")

            ' The module schema script is named after the program: a lower-case program string p
            ' gives p.sql in the application directory.
            tsql = MyApplication.CurrentDirectory() & DbManager.GetDBProgramToStringToLower(_Program) & ".sql"
            If Lokalizacja = "" Then
                dbMngr.CreateDB(ProgramDB, tsql)
            Else
                dbMngr.CreateDB(ProgramDB, Lokalizacja, tsql)
            End If

            ' trza podłączyć programową do firmowej
            Programy_PostAttachDB(dbMngr, FirmaDB, ProgramDB)

            Common.Status.ShowMessage("Trwa wypełnianie bazy danych modułu " & ProgramModulName & "...")
            ' The default-data script is chosen by the FillTyp that frmNew returned: a program
            ' string p with FillTyp 2 gives p_default2.sql.
            tsql = MyApplication.CurrentDirectory() & DbManager.GetDBProgramToStringToLower(_Program) & "_default" & Me.FillTyp & ".sql"
            dbMngr.FillDB(ProgramDB, tsql)

            Common.Status.ShowMessage("Rejestracja bazy...")

            ' Registration runs last, so an exception in any earlier step leaves firmy unchanged.
            Register(FirmaName, FirmaDB, ProgramDB, OnlyModul)

            Common.Status.ShowMessage("Zakończono...", 100)
        Finally
            Common.Status.Dispose()
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Counts registry rows whose column for this module is not null, that is, companies that
    ''' already have this module. An empty table gives 0, and a null cell is passed to
    ''' ADONET.CorrectNull with 0 as the fallback.
    ''' </summary>
    Private Function GetFirmCount() As Integer
        Dim Conn As SqlClient.SqlConnection, Tab As DataTable
        Dim dbMngr As New DatabaseManager(_Server, _Auth, _Login, _passwd)

        Conn = dbMngr.getConnection

        If Conn.State = ConnectionState.Closed Then Conn.Open()

        Conn.ChangeDatabase(_Database)
        Tab = executeQuery("SELECT COUNT(baza_firma) FROM firmy WHERE not baza_" & DbManager.GetDBProgramToStringToLower(_Program) & " is null", Conn)

        If Tab.Rows.Count = 0 Then Return 0

        Return ADONET.CorrectNull(Tab.Rows(0).Item(0), 0)

    End Function
#End Region

#Region "Add Databases"
    ''' <summary>
    ''' Rebuilds DsGrid1 from firmy and returns True when a row ends up selected. Errors are
    ''' reported in a message box rather than thrown. When the grid ends up empty the user is
    ''' offered a new company, and ShowNew reloads through this method again, so the question
    ''' repeats while no company exists.
    ''' </summary>
    Private Function LoadDatabases() As Boolean
        TRACES.TraceProcStart("frmOpenDb: LoadDatabases")
        Dim result As Boolean = False
        Try
            Dim bWszystkie As Boolean
            ' View index 0 is the module entry added first in frmOpenDb_Load and applies the
            ' module filter below; index 1 lists every company.
            bWszystkie = IIf(XPanelWidok.CurrentIndex = 0, True, False)

            Dim dbMngr As DatabaseManager, Conn As SqlClient.SqlConnection
            dbMngr = New DatabaseManager(_Server, _Auth, _Login, _passwd)
            Conn = dbMngr.getConnection

            If Conn.State = ConnectionState.Closed Then Conn.Open()

            ' If the common database cannot be selected, the connection is closed before the error
            ' reaches the outer handler.
            Try
                Conn.ChangeDatabase(_Database)
            Catch
                Conn.Close()
                Throw
            End Try
            Console.WriteLine(Conn.ConnectionString)
            Dim Tab As DataTable

            Tab = executeQuery("SELECT * FROM firmy" & IIf(bWszystkie _
                , " WHERE not baza_" & DbManager.GetDBProgramToStringToLower(_Program) & " is null", ""), Conn)

            DsGrid1.Items.Clear()
            TRACES.Trace("frmOpenDb: LoadDatabases: Liczba firm=" & CStr(Tab.Rows.Count))

            Dim row As DataRow
            For Each row In Tab.Rows
                ' Each row becomes nine columns: 0 is the shown name, 1 to 3 the Tak/Nie flags for
                ' the three module columns, 4 the firm database, 5 to 7 the module databases and 8
                ' the registry name. The Current properties read them by these positions.
                Dim ListItem(8) As String, _
                sFirma As String, _
                KadryDB As String, _
                KpirDB As String, _
                MagazynDB As String, _
                name As String, _
                opis As String, _
                FirmaString As String
                sFirma = row("baza_firma")
                KadryDB = ADONET.CorrectNull(row("baza_kadry"), "").ToString.Trim
                KpirDB = ADONET.CorrectNull(row("baza_kpir"), "").ToString.Trim
                MagazynDB = ADONET.CorrectNull(row("baza_magazyn"), "").ToString.Trim
                name = ADONET.CorrectNull(row("nazwa"), "").ToString
                opis = ADONET.CorrectNull(row("opis"), "").ToString
                ' The shown name is the description followed by the registry name, so opis ABC
                ' with nazwa Firma shows as "ABC - Firma"; without a description only the name is
                ' shown.
                If opis = "" Then
                    FirmaString = name
                Else
                    FirmaString = opis & " - " & name
                End If
                ListItem(0) = FirmaString
                ListItem(1) = IIf(KadryDB.Length = 0, "Nie", "Tak")
                ListItem(2) = IIf(KpirDB.Length = 0, "Nie", "Tak")
                ListItem(3) = IIf(MagazynDB.Length = 0, "Nie", "Tak")
                ListItem(4) = sFirma
                ListItem(5) = KadryDB
                ListItem(6) = KpirDB
                ListItem(7) = MagazynDB
                ListItem(8) = name
                ' The grid key is the firm database name with its spaces removed.
                Dim key As String = sFirma.Replace(" ", "")
                DsGrid1.Items.Add(New Lanlerix.Controls.dsGrid.dsGridItem(key, ListItem, -1))
            Next

            'sort the items
            Try
                ' Sort errors are ignored, so the list still appears, only unsorted.
                DsGrid1.Items.Sort(0, SortOrder.Ascending, GetType(String))
            Catch

            End Try
            If DsGrid1.SelectedItemIndex <> -1 Then
                DsGrid1.SelectedItemIndex = 0
                result = True
            End If
        Catch ex As Exception
            ' Error number 5 is treated as a missing common database and the user is offered to
            ' create it; any other error is shown as it is.
            If Err.Number = 5 Then
                Dim msg As String = "Nie znaleziono wspólnej bazy systemu Calritix na tym serwerze!" & vbNewLine & "Utworzyć bazę systemową ?"
                msg &= vbNewLine & vbNewLine & "Connection:" & vbNewLine & _Server & ";" & _Database & ";" & _Auth & ";" & _Login & ";" & _passwd

                If MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "CalritixCommon") = MsgBoxResult.Yes Then
                    Common.CreateCommonDatabase(False)
                End If
            Else
                MsgBox("Error: " & ex.Message)
            End If
            Console.WriteLine(ex.Message)
            Console.WriteLine(ex.StackTrace)
        End Try
        TRACES.TraceProcEnd("frmOpenDb: LoadDatabases")


        If DsGrid1.Items.Count = 0 Then
            Dim ans As Integer
            ans = MsgBox("Program nie odnalazł żadnych firm. Czy chcesz utworzyć firmę ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)

            If ans = MsgBoxResult.Yes Then
                '.. start new firma
                ShowNew(False)
            End If
        End If
        Return result
    End Function
#End Region


#Region "ZARejestrują firme"
    ''' <summary>
    ''' Attaches existing data files as a new company. The firm file and then the module file are
    ''' picked, a name is asked for, both database names are checked to be unused, and the databases
    ''' are then attached, linked and registered.
    ''' </summary>
    Private Sub ZarejestrujFirme()
        If Not Me.TestLicencji Then Exit Sub

        Dim FirmaPath As String, ProgramPath As String

        With OpenFileDialog1

            .Title = "Wskaż plik danych firmy ..."
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            FirmaPath = .FileName

            ' Only the second dialog's title depends on the program family; any other program
            ' keeps the firm title.
            Select Case Me.Program
                Case DbManager.enProgram.Kadry, DbManager.enProgram.KadryPodatnik, DbManager.enProgram.KadryMikro, DbManager.enProgram.KadryPlus
                    .Title = "Wskaż plik danych kadr ..."

                Case DbManager.enProgram.KPiRPlus, DbManager.enProgram.KPiR
                    .Title = "Wskaż plik danych modułu Księga ..."

                Case DbManager.enProgram.MagazynPlus, DbManager.enProgram.Fakturowanie, DbManager.enProgram.Magazyn, DbManager.enProgram.FakturowaniePlus
                    .Title = "Wskaż plik danych magazynu ..."

            End Select

            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            ProgramPath = .FileName

            ProgramPath = ProgramPath.Trim()
        End With

        If FirmaPath = "" Then Exit Sub
        If ProgramPath = "" Then Exit Sub

        Dim sFirmaName As String, sTmp As String, sFirmaNameDB As String, sProgramNameDB As String
        sTmp = InputBox("Podaj nazwę firmy:", "Firma")
        ' Spaces are removed to build the database names, so input "Abc Sp" gives AbcSp_firma and
        ' AbcSp_ plus the program string. The unmodified input is what Register stores as nazwa.
        sFirmaName = sTmp.Replace(" ", "")
        If Not Common.NazwaOK(sFirmaName) Then Exit Sub

        Dim dbMngr As New DatabaseManager(_Server, _Auth, _Login, _passwd)

        sFirmaNameDB = sFirmaName & "_firma"
        sProgramNameDB = sFirmaName & "_" & DbManager.GetDBProgramToString(_Program)

        If sFirmaNameDB = "" Then Exit Sub
        If sProgramNameDB = "" Then Exit Sub

        Dim result As Boolean = False

        ' If ReadDescription succeeds, the database is taken to exist already and the name is
        ' rejected; an exception means the name is free.
        Try
            dbMngr.ReadDescription(sFirmaNameDB, DbManager.enProgram.Kadry, Nothing)
            Beep()
            MsgBox("Baza danych już istnieje (" & sFirmaNameDB & ")." & vbNewLine & "Wprowadź inną nazwę firmy.", MsgBoxStyle.Information, "Calritix")
        Catch
            result = True
        End Try
        If result Then
            Try
                dbMngr.ReadDescription(sProgramNameDB, DbManager.enProgram.Kadry, Nothing)
                Beep()
                MsgBox("Baza danych już istnieje (" & sProgramNameDB & ")." & vbNewLine & "Wprowadź inną nazwę firmy.", MsgBoxStyle.Information, "Calritix")
                result = False
            Catch
                result = True

            End Try
        End If


        If Not result Then Exit Sub

        ' The module file is attached only if the firm file attached. The view link is created in
        ' either case, and the company is registered only when both attaches succeed.
        result = dbMngr.AttachDB(sFirmaNameDB, FirmaPath)
        If result Then result = dbMngr.AttachDB(sProgramNameDB, ProgramPath)
        Programy_PostAttachDB(dbMngr, sFirmaNameDB, sProgramNameDB)

        If result Then Register(sTmp, sFirmaNameDB, sProgramNameDB, False)

        LoadDatabases()
    End Sub
#End Region

#Region "Events - Init form"
    ''' <summary>
    ''' Builds the grid columns, the command panel and the view panel, restores the saved view and
    ''' sets the command that depends on whether the server is remote. Columns 4 to 8 have width 0:
    ''' they hold the database names that the Current properties read without showing them.
    ''' </summary>
    Private Sub frmOpenDb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TRACES.TraceProcStart("frmOpenDb: Load")
        With DsGrid1
            .Columns.Add("Nazwa bazy", 300, HorizontalAlignment.Left, "Firmy")
            .Columns.Add("Kadry", 60, HorizontalAlignment.Center, "Moduły programowe")
            .Columns.Add("Księga", 60, HorizontalAlignment.Center, "")
            .Columns.Add("Magazyn", 60, HorizontalAlignment.Center, "")
            .Columns.Add("firma", 0, HorizontalAlignment.Left, "")
            .Columns.Add("DBKadry", 0, HorizontalAlignment.Left, "")
            .Columns.Add("DBKpir", 0, HorizontalAlignment.Left, "")
            .Columns.Add("DBMagazyn", 0, HorizontalAlignment.Left, "")
            .Columns.Add("DBName", 0, HorizontalAlignment.Left, "")
            .Invalidate()
        End With

        ' Each command's second argument is the number that XPanelCommand1_CommandClick switches
        ' on, while the selection handler toggles commands by their position in this collection.
        With XPanelCommand1.Commands
            .Add()
            .Add("Zmień serwer SQL", 0, 0, True, True)
            .Add()
            .Add("Otwórz firmę", 1, 0, True, True)
            .Add()
            .Add("Nowa firma", 2, 0, True, True)
            .Add("Usuń firmę", 3, 0, True, True)
            .Add()
            .Add("Dodaj moduł " & ProgramModulName, 4, 0, True, True)
            .Add("Usuń moduł " & ProgramModulName, 5, 0, True, True)
            .Add()
            .Add("Zarejestruj bazę", 6, 0, True, True)
            .Add("Wyrejestruj bazę", 7, 0, True, True)
            .Add()
            .Add("Zmień opis", 9, 0, True, True)
            .Add()
            .Add("Archiwum", 10, 0, True, True)
            .Add()
            .Add("Baza systemowa", 8, 0, True, True)

        End With

        With XPanelWidok.Commands
            ' The first view entry names the program's family; it gets index 0, which
            ' LoadDatabases treats as the filtered view.
            Select Case Program
                Case DbManager.enProgram.Kadry, DbManager.enProgram.KadryPodatnik, DbManager.enProgram.KadryMikro, DbManager.enProgram.KadryPlus
                    .Add("Widok: moduł kadrowy", 0, 0, True, True)

                Case DbManager.enProgram.KPiRPlus, DbManager.enProgram.KPiR
                    .Add("Widok: moduł Księga", 0, 0, True, True)

                Case DbManager.enProgram.MagazynPlus, DbManager.enProgram.Fakturowanie, DbManager.enProgram.Magazyn, DbManager.enProgram.FakturowaniePlus
                    .Add("Widok: moduł Faktury/Magazyn", 0, 0, True, True)

            End Select
            .Add("Widok: wszystkie bazy", 1, 0, True, True)
        End With
        With XPanelWidok
            ' Restores the view index read from settings by LoadRegister.
            .CurrentIndex = _ShowAllDB
            .Collapse()
        End With

        With XPanelCommand1
            If Me.isRemoteMachine Then .Commands(11).Enabled = False Else .Commands(11).Enabled = True
            .Invalidate()
        End With

        TRACES.TraceProcEnd("frmOpenDb: Load")
    End Sub

    ''' <summary>
    ''' Only writes a trace end marker.
    ''' </summary>
    Private Sub frmOpenDb_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        TRACES.TraceProcEnd("opendb: timer")
    End Sub

    ''' <summary>
    ''' Reloads with the new view, then saves its index to settings so the next form opens with the
    ''' same view.
    ''' </summary>
    Private Sub XPanelWidok_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelWidok.CommandClick

        XPanelWidok.CaptionText = XPanelWidok.CurrentName
        LoadDatabases()

        _ShowAllDB = XPanelWidok.CurrentIndex
        Common.SaveSettings_ShowAllDB(_ShowAllDB)
    End Sub

    ''' <summary>
    ''' Performs the same reload and save as the view panel click, without updating the caption.
    ''' </summary>
    Private Sub cmbWidok_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadDatabases()
        _ShowAllDB = XPanelWidok.CurrentIndex
        Common.SaveSettings_ShowAllDB(_ShowAllDB)
    End Sub
#End Region

    ''' <summary>
    ''' The cases match the numbers passed as the second argument to Commands.Add in frmOpenDb_Load;
    ''' for example, 6 is Zarejestruj bazę.
    ''' </summary>
    Private Sub XPanelCommand1_CommandClick(ByVal ExecuteName As String, ByRef Cancel As Boolean) Handles XPanelCommand1.CommandClick
        Select Case ExecuteName
            Case 0
                ChangeServer()
            Case 1
                OpenDB()
            Case 2
                ShowNew(False)
            Case 3
                ' Deleting a company asks twice here and twice more inside DeleteDB.
                If MsgBox("Czy na pewno chcesz usunąć bazę danych firmy i wszystkie związane z nią moduły?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Uwaga") = MsgBoxResult.No Then Exit Sub
                If MsgBox("Jest to operacja nieodwracalna, a dane zostaną bezpowrotnie utracone." & vbNewLine & "Czy mimo to kontynuować?", vbYesNo + MsgBoxStyle.Information, "Uwaga") = MsgBoxResult.No Then Exit Sub
                'trzeba usunąć wszystkie świadome bazy programowe
                DeleteDB(False)
            Case 4
                ShowNew(True)
            Case 5
                If MsgBox("Czy na pewno chcesz usunąć bazę danych modułu " & ProgramModulName & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Uwaga") = MsgBoxResult.No Then Exit Sub
                DeleteDB(True)


            Case 6
                ZarejestrujFirme()
            Case 7
                If MsgBox("Czy na pewno chcesz dokonać wyrejestrowania bazy?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Uwaga") = MsgBoxResult.No Then Exit Sub

                Dim errorMessage As String = ""
                Dim dbMngr As New DatabaseManager(_Server, _Auth, _Login, _passwd)
                Dim Result As Boolean
                ' Detaches the module databases and then the firm database, stopping at the first
                ' failure, and errorMessage names that step. Example: if the KPiR detach fails,
                ' the Magazyn and firm detaches are not tried, and the user is asked whether to
                ' drop the registry row anyway.
                Result = dbMngr.DetachDB(CurrentDbKadry, True)
                If Not Result Then errorMessage = "Kadr,"
                If Result Then Result = dbMngr.DetachDB(CurrentDbKPiR, True)
                If Not Result AndAlso errorMessage = "" Then errorMessage = "KPIR,"
                If Result Then Result = dbMngr.DetachDB(CurrentDbMagazyn, True)
                If Not Result AndAlso errorMessage = "" Then errorMessage = "Magazyn,"
                If Result Then Result = dbMngr.DetachDB(CurrentDbFirma, True)
                If Not Result AndAlso errorMessage = "" Then errorMessage = "Firma,"

                If Result Then
                    Unregister(CurrentFirmaName, False)
                Else
                    If errorMessage <> "" Then
                        Dim msgText As String = ""
                        msgText = "Nie udało się wyrejestrować modułów: " & errorMessage & vbNewLine
                        msgText = msgText & "Czy pomimo to wyrejestrować bazę z CalritixCommon ?"
                        If MsgBox(msgText, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Błąd SQl servera") = MsgBoxResult.Yes Then
                            Unregister(CurrentFirmaName, False)
                        End If
                    Else
                        MsgBox("Nie udało się wyrejestrować firmy", MsgBoxStyle.Information)
                    End If
                End If

                LoadDatabases()

            Case 8
                ' DefaultButton2 makes No the default answer before the common database is
                ' recreated.
                If MsgBox("Na pewno chcesz dokonać tworzenia systemowej bazy danych ?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Calritix") = MsgBoxResult.Yes Then
                    Common.CreateCommonDatabase(True)
                End If

            Case 9
                ChangeOpis()
            Case 10
                Archiwum()
        End Select
    End Sub

    Private Sub ListView1_DoubleClick(ByVal ItemIndex As Integer, ByVal ColumnIndex As Integer) Handles DsGrid1.ItemDblClick
        OpenDB()
    End Sub

    ''' <summary>
    ''' Enables commands by position. Those at 3, 6 and 9 require the selected company to have this
    ''' module, the one at 8 requires that it does not, 11 requires a local server and 12 any
    ''' selection. isRemoteMachine runs a server query on every selection change.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal ItmIndex As Integer) Handles DsGrid1.SelectedItemChanged
        If XPanelCommand1.Commands.Count = 0 Then Return
        ' An empty grid is treated as having no selection.
        If DsGrid1.Items.Count = 0 Then ItmIndex = -1
        Dim b As Boolean = False

        If ItmIndex = -1 Then
            b = False
        ElseIf DsGrid1.SelectedItem.Column(1 + DbManager.GetDBProgramIndex(_Program)) = "Tak" Then
            b = True
        Else
            b = False
        End If
        With XPanelCommand1
            .Commands(3).Enabled = b
            .Commands(6).Enabled = b
            .Commands(8).Enabled = Not b
            .Commands(9).Enabled = b
            .Commands(11).Enabled = Not Me.isRemoteMachine
            .Commands(12).Enabled = IIf(DsGrid1.SelectedItemIndex = -1, False, True)
            .Invalidate()
        End With
    End Sub
#Region "opis"

    ''' <summary>
    ''' Edits the description that appears before the company name in the grid. The stored value is
    ''' offered as the default, or the firm's symbol when the description is empty.
    ''' </summary>
    Private Sub ChangeOpis()
        If DsGrid1.SelectedItemIndex = -1 Then Exit Sub

        Dim Conn As SqlClient.SqlConnection, Tab As DataTable
        Dim dbMngr As New DatabaseManager(_Server, _Auth, _Login, _passwd)

        Conn = dbMngr.getConnection

        If Conn.State = ConnectionState.Closed Then Conn.Open()

        Conn.ChangeDatabase(_Database)
        Console.WriteLine(Conn.ConnectionString)
        Dim tsql As String

        tsql = "SELECT opis FROM firmy WHERE nazwa='" & Replace(CurrentFirmaName, "'", "''") & "'"
        Tab = executeQuery(tsql, Conn)

        Dim opis As String
        ' Reads the first row directly, so the selected company must still exist in firmy.
        opis = ADONET.CorrectNull(Tab.Rows(0).Item(0), "")

        If opis = "" Then opis = SymbolFirmy(CurrentDbFirma)

        opis = InputBox("Wprowadź symbol dla firmy", "Symbol", opis)
        ' Cancel gives an empty answer; the stored description is then kept.
        If opis = "" Then Exit Sub

        ' executeQuery closed the connection, which also undid the earlier ChangeDatabase, so the
        ' connection is reopened and switched to the common database again before the update.
        Conn = dbMngr.getConnection

        If Conn.State = ConnectionState.Closed Then Conn.Open()

        Conn.ChangeDatabase(_Database)
        Console.WriteLine(Conn.ConnectionString)

        tsql = "UPDATE firmy SET opis='" & Replace(opis, "'", "''") & "' WHERE nazwa='" & Replace(CurrentFirmaName, "'", "''") & "'"
        ' The update goes through executeQuery; the adapter still runs the statement and returns
        ' an empty table.
        executeQuery(tsql, Conn)
        LoadDatabases()
    End Sub

    ''' <summary>
    ''' Reads the symbol of the non-archived record in the given firm database. Any error, or a
    ''' missing row, yields an empty string.
    ''' </summary>
    Private Function SymbolFirmy(ByVal DbFirmaName As String) As String
        Try
            Dim dbMngr As New DatabaseManager(_Server, _Auth, _Login, _passwd)
            Dim Conn As SqlClient.SqlConnection = dbMngr.getConnection
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            Conn.ChangeDatabase(DbFirmaName)
            Dim tsql As String = "SELECT symbol FROM Firma WHERE archiwum=0"
            Dim Tab As DataTable = executeQuery(tsql, Conn)
            If Tab.Rows.Count > 0 Then
                Return ADONET.CorrectNull(Tab.Rows(0).Item(0), "")
            Else
                Return ""
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Console.WriteLine(ex.StackTrace)
            Return ""

        End Try
    End Function

#End Region


#Region "Fill DB with default data"


    ''' <summary>
    ''' Uzupełnia typy wynikające z proramu
    ''' </summary>
    Private Sub Programy_PostAttachDB()
        ' Uses the current grid selection; Archiwum calls this after a restore.
        Dim dbMngr As New DatabaseManager(_Server, _Auth, _Login, _passwd)
        Programy_PostAttachDB(dbMngr, CurrentDbFirma, Current_DBProgram)

    End Sub

    ''' <summary>
    ''' Only the KPiR and Magazyn program families get a post-attach step; every other program,
    ''' including the Kadry family, gets none. The firm database must already exist, because the
    ''' view refers to it by name.
    ''' </summary>
    Private Sub Programy_PostAttachDB(ByRef DbMngr As DatabaseManager, ByVal BazaFirmy As String, ByVal BazaProgram As String)

        Select Case Program
            Case DbManager.enProgram.KPiRPlus, DbManager.enProgram.KPiR
                KPiR_PostAttachDB(DbMngr, BazaFirmy, BazaProgram)

            Case DbManager.enProgram.MagazynPlus, DbManager.enProgram.Fakturowanie, DbManager.enProgram.Magazyn, DbManager.enProgram.FakturowaniePlus
                Magazyn_PostAttachDB(DbMngr, BazaFirmy, BazaProgram)

        End Select
    End Sub

    ''' <summary>
    ''' Recreates the view vSlwKONTRAHENT in the module database as a three-part reference into the
    ''' firm database; a firm database X_firma gives SELECT * FROM X_firma.dbo.SlwKONTRAHENT.
    ''' </summary>
    Public Sub KPiR_PostAttachDB(ByRef DbMngr As DatabaseManager, ByVal BazaFirmy As String, ByVal BazaProgram As String)
        Dim sSQL As String

        sSQL = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[vSlwKONTRAHENT]') and OBJECTPROPERTY(id, N'IsView') = 1)"
        sSQL &= vbNewLine & "drop view [dbo].[vSlwKONTRAHENT]"
        DbMngr.ExecuteSQL(BazaProgram, sSQL, True)

        ' The drop and the create are sent as separate calls because CREATE VIEW must be the first
        ' statement in its batch.
        sSQL = "CREATE VIEW dbo.vSlwKONTRAHENT AS SELECT * FROM "
        sSQL &= BazaFirmy & ".dbo.SlwKONTRAHENT"
        DbMngr.ExecuteSQL(BazaProgram, sSQL, True)

    End Sub


#Region "Magazyn"
    ''' <summary>
    ''' Builds the same view as for KPiR, in the same two steps.
    ''' </summary>
    Public Sub Magazyn_PostAttachDB(ByRef DbMngr As DatabaseManager, ByVal BazaFirmy As String, ByVal BazaProgram As String)
        Dim sSQL As String

        sSQL = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[vSlwKONTRAHENT]') and OBJECTPROPERTY(id, N'IsView') = 1)"
        sSQL &= vbNewLine & "drop view [dbo].[vSlwKONTRAHENT]"
        DbMngr.ExecuteSQL(BazaProgram, sSQL, True)

        sSQL = "CREATE VIEW dbo.vSlwKONTRAHENT AS SELECT * FROM "
        sSQL &= BazaFirmy & ".dbo.SlwKONTRAHENT"
        DbMngr.ExecuteSQL(BazaProgram, sSQL, True)
    End Sub
#End Region
#End Region



#Region "Archiwum"
    ''' <summary>
    ''' Passes the firm database and each non-empty module database of the selection to frmArchiwum,
    ''' handing over a clone so the dialog gets its own list.
    ''' </summary>
    Private Sub Archiwum()
        If CurrentDbFirma = "" Then
            Beep()
            Exit Sub
        End If


        Dim frmArch As New frmArchiwum

        Dim bazy As New ArrayList

        bazy.Add(Me.CurrentDbFirma)
        If Me.CurrentDbKadry <> "" Then bazy.Add(Me.CurrentDbKadry)
        If Me.CurrentDbKPiR <> "" Then bazy.Add(Me.CurrentDbKPiR)
        If Me.CurrentDbMagazyn <> "" Then bazy.Add(Me.CurrentDbMagazyn)
        frmArch.Bazy = DirectCast(bazy.Clone, ArrayList)
        frmArch.ShowDialog()

        ' After a successful restore of this program's module database, the view is recreated so
        ' that it points at the firm database currently registered for the company.
        If frmArch.OdtwarzajOK AndAlso frmArch.OdtwarzanaBaza = Me.Current_DBProgram Then
            Me.Programy_PostAttachDB()

        End If
        frmArch.Dispose()

    End Sub
#End Region
End Class
