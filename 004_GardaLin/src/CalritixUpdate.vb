' Brings the shared CalritixCommon database up to the version in CurrentVersion, migrating its
' schema and reference data one step at a time, and warns when the calling program is older than
' the minimum its type needs. TestDatabase drives the flow. IsCalritixCommonCreated first makes
' sure the server answers and the database exists. GetDatabaseVersion then reads the stored
' version, Execute runs each migration step newer than it, and CheckDbCompability compares the
' program version. All SQL goes through Lanlerix.Common.ADONET with _ConnectionString, which is
' re-read whenever the server dialog is confirmed. The steps run in ascending order, and later
' ones rely on tables made by earlier ones.
Imports System.Data.SqlClient

Public Class CalritixUpdate
    ''' <summary>
    ''' Read in the constructor and re-read after the user confirms new server settings in
    ''' IsCalritixCommonCreated, so queries after that point go to the newly chosen server.
    ''' </summary>
    Private _ConnectionString As String
    ''' <summary>
    ''' Target schema version. It must equal the number of the last step in Execute, because Execute
    ''' and TestDatabase write this value back as the stored version once the steps succeed.
    ''' </summary>
    Private Const CurrentVersion As Decimal = 1.91D

    Public Sub New()
        RefreshConnectionString()
    End Sub
    ''' <summary>
    ''' Takes the connection string from GetConnectionStringCalritixCommon each time, so a change
    ''' made through frmSqlServer is picked up without building a new instance.
    ''' </summary>
    Private Sub RefreshConnectionString()
        _ConnectionString = GetConnectionStringCalritixCommon()
    End Sub
    ''' <summary>
    ''' Runs the same checks as TestDatabase and discards the Boolean, for callers that only need
    ''' the side effects: the update, the dialogs and the compatibility warning.
    ''' </summary>
    Public Sub TestAndExecute(ByVal ProgramType As DbManager.enProgram, ByVal ProgramVersion As String)
        TestDatabase(ProgramType, ProgramVersion)
    End Sub
    Public Function TestDatabase(ByVal ProgramType As DbManager.enProgram, ByVal ProgramVersion As String) As Boolean
        'zwraca true jesli baza gotowa i mozna przystapic do program
        'zwraca false jesli baza niegotowa bądź aktualizacja zakończona niepowodzeniem
        Dim version As Decimal
        Dim result As Boolean
        If Not IsCalritixCommonCreated() Then Return False

        ' The stored version is always written with a dot, so it is parsed with the invariant
        ' culture, whatever the current culture's decimal separator is. "1.91" becomes 1.91D.
        version = Decimal.Parse(GetDatabaseVersion, System.Globalization.CultureInfo.InvariantCulture)
        ' Any stored version below the target starts the update. A missing DESCRIPTION row reads
        ' as "1.0", so in that case every step runs.
        If version < CurrentVersion Then
            ' The status form is stored in Common.Status because Execute reports progress through
            ' it. It must exist before Execute is called and is closed after the update whatever
            ' the result.
            Common.Status = New Lanlerix.frmMessage
            Common.Status.ShowMessage("Proszę czekać." & vbCrLf & "Trwa aktualizacja bazy danych 'CalritixCommon'")

            ' On failure Execute has already shown its own error box, so a failed update shows two
            ' messages, that one and the one below.
            result = Execute(version)
            If result Then
                Dim sql As String
                ' DESCRIPTION is emptied and refilled so it ends up with exactly one row. This
                ' matters because GetDatabaseVersion reads only the first row and Execute's UPDATE
                ' has no WHERE clause.
                sql = "DELETE FROM DESCRIPTION"
                Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
                ' Under a culture with a comma separator, 1.91D prints as "1,91"; the Replace
                ' turns it into "1.91", which is the form the invariant-culture parse above
                ' expects.
                sql = "INSERT INTO DESCRIPTION (type,version) VALUES ('CALRITIX','" & CurrentVersion.ToString.Replace(",", ".").Trim & "')"
                Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
            Else
                MsgBox("Aktualizacja zakończona niepowodzeniem" & vbCrLf & "Skontaktuj się z producentem", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, "Update")
            End If
            Common.Status.Close()
        End If
        ' This check runs on every path that gets past IsCalritixCommonCreated, whether or not
        ' the update ran.
        CheckDbCompability(ProgramType, ProgramVersion)
        ' Returns False only when an update was needed and did not succeed. A database that was
        ' already current, or that was updated successfully, returns True.
        If version < CurrentVersion AndAlso Not result Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Returns the version text from the first row of DESCRIPTION. An empty table yields "1.0",
    ''' which is below every step number in Execute, so a fresh table gets the full migration.
    ''' </summary>
    Public Function GetDatabaseVersion() As String

        Dim sql As String
        Dim table As DataTable
        sql = "SELECT version " _
            & "FROM DESCRIPTION"
        table = Lanlerix.Common.ADONET.GetQuery(_ConnectionString, sql, True, "CalritixUpdate")

        If table.Rows.Count = 0 Then
            Return "1.0"
        Else
            ' Only the first row is used. The value is returned as raw text and parsed by the
            ' caller, so it must be a dot-separated decimal such as "1.91".
            Return table.Rows(0)(0).ToString
        End If
    End Function

    ''' <summary>
    ''' This returns True only once the server answers and the CalritixCommon database is usable.
    ''' It returns False when the user declines to continue.
    ''' </summary>
    Private Function IsCalritixCommonCreated() As Boolean
        ' The result is read through Common.TestServer. It distinguishes a server that cannot be
        ' reached (ConnectionFailure) from a server that answers while the database fails
        ' (ConnectionOKBazaFailure).
        Dim TestServer As Common.TestServerResult
        TestServer = Common.TestServer
        ' Stays in this loop while the server cannot be reached. Each pass shows the server
        ' dialog; answering Yes to "Kontynuować ?" shows it again, and No gives up.
        While TestServer = Common.TestServerResult.ConnectionFailure
            Dim frmServer As New frmSqlServer
            frmServer.ShowDialog()
            Select Case frmServer.DialogResult
                Case Windows.Forms.DialogResult.OK
                    ' The server is tested again only after the dialog is confirmed with OK. If
                    ' the dialog is cancelled, TestServer keeps ConnectionFailure and the continue
                    ' prompt follows.
                    RefreshConnectionString()
                    TestServer = Common.TestServer
            End Select
            frmServer.Dispose()
            ' After OK the new test may already report success or a database failure. Either way
            ' the prompt is skipped and the loop ends.
            If TestServer = Common.TestServerResult.ConnectionFailure Then
                If MsgBox("Brak dostępu do serwera" & vbCrLf & "Kontynuować ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                    Return False
                End If
            End If
        End While

        Dim i As Integer

        'jeśli jest połaczenie z serwerem ale wystąpił bład z bazą to próbujemy jeszcze 3 razy co 3sek
        i = 3
        ' Gives a database that is slow to come online up to three more tries three seconds apart,
        ' so at most about nine seconds of waiting before a creation attempt is made.
        While TestServer = Common.TestServerResult.ConnectionOKBazaFailure And i > 0
            System.Threading.Thread.Sleep(3000)
            i -= 1
            TestServer = Common.TestServer
        End While

        ' A retry may report that the server itself is now unreachable. That case ends the check
        ' here rather than creating the database.
        If TestServer = Common.TestServerResult.ConnectionFailure Then
            Return False
        End If

        ' Tries to create the database while the server answers but the database does not. The
        ' user can retry as often as they like or stop with No.
        While TestServer = Common.TestServerResult.ConnectionOKBazaFailure
            ' CreateCommonDatabase is called with False on every attempt and its result is not
            ' used. Success is judged only by the Common.TestServer call after it.
            CreateCommonDatabase(False)
            TestServer = Common.TestServer
            If TestServer = Common.TestServerResult.ConnectionOKBazaFailure Then
                If MsgBox("Tworzenie bazy nie powidło się." & vbCrLf & "Kontynuować ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                    Return False
                End If
            End If
        End While

        ' The test after a creation attempt may report the server as unreachable, which also ends
        ' the check with False.
        If TestServer = Common.TestServerResult.ConnectionFailure Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Shows only a warning. Nothing is returned and the caller carries on whether or not the
    ''' program version meets the minimum.
    ''' </summary>
    Public Sub CheckDbCompability(ByVal ProgramType As DbManager.enProgram, ByVal ProgramVersion As String)
        Dim RequiredVersion As String
        Dim msg As String
        RequiredVersion = ""
        ' Each program family has its own minimum version. A type not listed in any Case leaves
        ' RequiredVersion as an empty string.
        Select Case ProgramType
            Case DbManager.enProgram.Kadry, DbManager.enProgram.KadryPodatnik, DbManager.enProgram.KadryMikro, DbManager.enProgram.KadryPlus
                RequiredVersion = "5.10.2.0"
            Case DbManager.enProgram.KPiRPlus, DbManager.enProgram.KPiR
                RequiredVersion = "1.0.0.12"
            Case DbManager.enProgram.MagazynPlus, DbManager.enProgram.Fakturowanie, DbManager.enProgram.Magazyn, DbManager.enProgram.FakturowaniePlus
                RequiredVersion = "2.0.0.23"
        End Select

        If Not CompareVersion(RequiredVersion, ProgramVersion) Then
            msg = "Wymagana (minimalna) wersja programu to: " & RequiredVersion & vbCrLf
            msg = msg & "Nalezy dokonać aktualizacji programu"
            MsgBox(msg, MsgBoxStyle.Exclamation, "UWAGA")
        End If
    End Sub

    ''' <summary>
    ''' Compares up to four dot-separated parts from left to right, and the first part that differs
    ''' decides. Each string needs as many parts as are reached before a decision, or indexing past
    ''' the end of the Split array throws.
    ''' </summary>
    Private Function CompareVersion(ByVal ReqVer As String, ByVal Ver As String) As Boolean
        'przekazana wersja musi być większa lub równa minimalnej czyli ReqVer

        Dim Req As String() = ReqVer.Split("."c)
        Dim NewV As String() = Ver.Split("."c)
        Dim cnt As Integer

        For cnt = 0 To 3
            Select Case Val(Req(cnt))
                Case Is > Val(NewV(cnt))
                    Return False
                Case Is < Val(NewV(cnt))
                    Return True
            End Select
        Next

        ' All four parts are equal, so a version exactly at the minimum counts as compatible.
        Return True
    End Function

    ''' <summary>
    ''' Runs every step whose number is above the stored version, in ascending order. A failed step
    ''' does not stop the later ones; it only clears DbResult. For a stored version of 1.6, the
    ''' steps 1.61, 1.7, 1.8, 1.81, 1.9 and 1.91 run.
    ''' </summary>
    Private Function Execute(ByVal Version As Decimal) As Boolean
        Dim DbResult As Boolean
        DbResult = True
        'aktualizowanie dla wszystkich baz po kolei
        Common.Status.ShowStatus(1)
        '1.1       15.05.2006
        If Version < 1.1 Then
            ' Version is a Decimal and 1.1 is a Double literal, so the comparison is numeric. For
            ' example, 1.61 is below 1.7 but not below 1.6.
            If Not Execute_1_1() Then DbResult = False

        End If

        ' The numbers passed to ShowStatus only move a progress display and rise after each step,
        ' whether or not that step ran.
        Common.Status.ShowStatus(10)
        '1.2
        If Version < 1.2 Then
            If Not Execute_1_2() Then DbResult = False

        End If
        Common.Status.ShowStatus(20)
        '1.3
        If Version < 1.3 Then
            If Not Execute_1_3() Then DbResult = False

        End If
        Common.Status.ShowStatus(30)
        '1.4
        If Version < 1.4 Then
            If Not Execute_1_4() Then DbResult = False

        End If
        Common.Status.ShowStatus(40)
        '1.5
        If Version < 1.5 Then
            If Not Execute_1_5() Then DbResult = False

        End If
        Common.Status.ShowStatus(50)
        '1.6
        If Version < 1.6 Then
            If Not Execute_1_6() Then DbResult = False

        End If
        Common.Status.ShowStatus(60)
        '1.61
        If Version < 1.61 Then
            If Not Execute_1_61() Then DbResult = False

        End If
        Common.Status.ShowStatus(70)
        '1.7
        If Version < 1.7 Then
            If Not Execute_1_7() Then DbResult = False

        End If
        Common.Status.ShowStatus(80)
        '1.8
        If Version < 1.8 Then
            If Not Execute_1_8() Then DbResult = False

        End If
        Common.Status.ShowStatus(90)
        '1.81
        If Version < 1.81 Then
            If Not Execute_1_81() Then DbResult = False

        End If
        Common.Status.ShowStatus(95)
        '1.9
        If Version < 1.9 Then
            If Not Execute_1_9() Then DbResult = False

        End If
        Common.Status.ShowStatus(97)
        'ostatnia
        '1.91
        If Version < 1.91 Then
            ' The last step here must have the same number as CurrentVersion. Otherwise the
            ' version written below would not match the steps that were applied.
            If Not Execute_1_91() Then DbResult = False

        End If


        Common.Status.ShowStatus(100)

        If DbResult Then
            'wpisac odpowiednia wersje
            Dim sql As String
            ' The UPDATE has no WHERE clause, so it sets the version on every row in DESCRIPTION.
            ' TestDatabase then rewrites the table to a single row anyway.
            sql = "UPDATE DESCRIPTION SET version='" & CurrentVersion.ToString.Replace(",", ".").Trim & "'"
            Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        Else
            MsgBox("Aktualizacja zakończona niepowodzeniem" & vbCrLf & "Skontaktuj się z producentem", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, "Update")
        End If

        ' True only if every step that ran reported success. If no step ran, DbResult stays True.
        Return DbResult
    End Function

    ''' <summary>
    ''' Drops and rebuilds DESCRIPTION with a single 'CALRITIX' row at '1.1'. Any version row that
    ''' was there before this step is lost.
    ''' </summary>
    Private Function Execute_1_1() As Boolean
        Dim ret As Integer = 0
        Dim result As Boolean = True

        Dim sql As String

        ' Checking sysobjects first lets the drop run safely whether or not the table exists, so
        ' the step can be repeated.
        sql = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[DESCRIPTION]') and OBJECTPROPERTY(id, N'IsUserTable') = 1)" & vbCrLf
        sql = sql & "drop table [dbo].[DESCRIPTION]"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        ' Both columns are nvarchar(10), so any version written into VERSION must fit in ten
        ' characters.
        sql = "CREATE TABLE [dbo].[DESCRIPTION] (" & vbCrLf
        sql = sql & "[TYPE] [nvarchar] (10) COLLATE Polish_CI_AS NOT NULL ," & vbCrLf
        sql = sql & "[VERSION] [nvarchar] (10) COLLATE Polish_CI_AS NOT NULL " & vbCrLf
        sql = sql & ") ON [PRIMARY]"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        sql = "INSERT INTO DESCRIPTION(TYPE,VERSION) VALUES('CALRITIX','1.1')"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        ' ret holds only the INSERT's result at this point, so the success of this step depends on
        ' that last call alone.
        If ret = 0 Then
            result = False
        End If

        Return result

    End Function

    ''' <summary>
    ''' Recreates the per-country limit table and the KSIEGA_KONFIGURACJA table from scratch, with
    ''' their seed rows. Any data already in those tables is replaced.
    ''' </summary>
    Private Function Execute_1_2() As Boolean
        Dim ret As Integer = 0
        Dim result As Boolean = True

        Dim sql As String
        ' The drop and the CREATE TABLE results are stored in ret but not checked. Only the seed
        ' insert below affects the result for this table.
        sql = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[sl_ksiega_limitysprzedazywysylkowej]') and OBJECTPROPERTY(id, N'IsUserTable') = 1)" & vbCrLf
        sql = sql & "drop table [dbo].[sl_ksiega_limitysprzedazywysylkowej]" & vbCrLf
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        sql = "CREATE TABLE [dbo].[sl_ksiega_limitysprzedazywysylkowej] (" & vbCrLf
        sql = sql & vbTab & "[ID] [int] IDENTITY (1, 1) NOT NULL ," & vbCrLf
        sql = sql & vbTab & "[KOD] [nvarchar] (2) COLLATE Polish_CI_AS NOT NULL ," & vbCrLf
        sql = sql & vbTab & "[NAZWA] [nvarchar] (100) COLLATE Polish_CI_AS NOT NULL ," & vbCrLf
        sql = sql & vbTab & "[LIMIT] [decimal](18, 2) NULL " & vbCrLf
        sql = sql & ") ON [PRIMARY]" & vbCrLf

        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        sql = "ALTER TABLE [dbo].[sl_ksiega_limitysprzedazywysylkowej] WITH NOCHECK ADD " & vbCrLf
        sql = sql & vbTab & "CONSTRAINT [PK_sl_ksiega_limitysprzedazywysylkowej] PRIMARY KEY  CLUSTERED " & vbCrLf
        sql = sql & vbTab & "(" & vbCrLf
        sql = sql & vbTab & vbTab & "[ID]" & vbCrLf
        sql = sql & vbTab & ")  ON [PRIMARY]" & vbCrLf
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        ' All country rows go to the server as one batch in a single ExecuteQuery call, so the
        ' check that follows judges the whole batch at once. Step 1.81 later adds rows to this
        ' table and changes some of these values.
        sql = "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('AT','Austria',100000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('BE','Belgia',35000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('CY','Cypr',34220)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('CZ','Czechy',35000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('DK','Dania',37333)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('EE','Estonia',35151)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('FI','Finlandia',35000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('FR','Francja',100000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('EL','Grecja',35000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('ES','Hiszpania',35000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('NL','Holandia',100000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('IE','Irlandia',35000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('LT','Litwa',36207)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('LU','Luksemburg',100000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('LV','Łotwa',36952)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('MT','Malta',35000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('DE','Niemcy',100000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('PT','Portugalia',31424.27)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('SK','Słowacja',34472)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('SI','Słowenia',35000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('SE','Szwecja',34748)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('HU','Węgry',35000)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('GB','Wielka Brytania',109598)" & vbCrLf
        sql = sql & "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('IT','Włochy',27889)" & vbCrLf
        ' The success of this table's part of the step is judged by this batch insert only.
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        sql = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[KSIEGA_KONFIGURACJA]') and OBJECTPROPERTY(id, N'IsUserTable') = 1)" & vbCrLf
        sql = sql & "drop table [dbo].[KSIEGA_KONFIGURACJA]" & vbCrLf
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        ' ROK_OBRACHUNK becomes the primary key below, so the table can hold at most one
        ' configuration row per value of that column.
        sql = "CREATE TABLE [dbo].[KSIEGA_KONFIGURACJA] ("
        sql = sql & vbTab & "[ROK_OBRACHUNK] [int] NOT NULL ,"
        sql = sql & vbTab & "[maxodliczvatsam] [decimal](18, 2) NOT NULL ,"
        sql = sql & vbTab & "[procodliczvatsam] [decimal](18, 2) NOT NULL ,"
        sql = sql & vbTab & "[podatekprog1] [decimal](18, 2) NOT NULL ,"
        sql = sql & vbTab & "[podatekprog2] [decimal](18, 2) NOT NULL ,"
        sql = sql & vbTab & "[podatekprog3] [decimal](18, 2) NOT NULL ,"
        sql = sql & vbTab & "[podatekprog4] [decimal](18, 2) NOT NULL ,"
        sql = sql & vbTab & "[podatekproc1] [decimal](18, 2) NOT NULL ,"
        sql = sql & vbTab & "[podatekproc2] [decimal](18, 2) NOT NULL ,"
        sql = sql & vbTab & "[podatekproc3] [decimal](18, 2) NOT NULL ,"
        sql = sql & vbTab & "[podatekproc4] [decimal](18, 2) NOT NULL ,"
        sql = sql & vbTab & "[UlgaPodatkowa] [decimal](18, 2) NOT NULL ,"
        sql = sql & vbTab & "[KURS_EUR] [decimal](18, 4) NOT NULL "
        sql = sql & ") ON [PRIMARY]"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        sql = "ALTER TABLE [dbo].[KSIEGA_KONFIGURACJA] WITH NOCHECK ADD "
        sql = sql & vbTab & "CONSTRAINT [PK_KSIEGACOMMON] PRIMARY KEY  CLUSTERED "
        sql = sql & vbTab & "("
        sql = sql & vbTab & vbTab & "[ROK_OBRACHUNK]"
        sql = sql & vbTab & ")  ON [PRIMARY] "
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        ' Seeds one row with fixed values. Step 1.61 later adds a column to this table and sets it
        ' only on the row matching the current year.
        sql = "INSERT INTO KSIEGA_KONFIGURACJA (ROK_OBRACHUNK,maxodliczvatsam,procodliczvatsam,podatekprog1,podatekprog2,podatekprog3,podatekprog4,podatekproc1,podatekproc2,podatekproc3,podatekproc4,ulgapodatkowa,kurs_eur) VALUES (2011,6000,60,0,85528,0,0,18,32,0,0,556.02,1)"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        Return result

    End Function

    ''' <summary>
    ''' Adds KONTOVAT7 only when it is missing, then rebuilds vUrzedySkarbowe so that the view's
    ''' column list includes it.
    ''' </summary>
    Private Function Execute_1_3() As Boolean
        Dim ret As Integer = 0
        Dim result As Boolean = True
        Dim sql As String

        ' The check against syscolumns lets the step run on a database that already has the column
        ' without failing.
        sql = "if not exists (select * from dbo.syscolumns where id = object_id(N'[dbo].[UrzedySkarbowe]') and name='KONTOVAT7')"
        sql = sql & "begin" & vbCrLf
        sql = sql & "ALTER TABLE dbo.UrzedySkarbowe ADD KONTOVAT7 [nvarchar](100) NULL" & vbCrLf
        sql = sql & "end"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        ' CREATE VIEW fails if the view already exists, so the old view is dropped first.
        sql = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[vUrzedySkarbowe]') and OBJECTPROPERTY(id, N'IsView') = 1)"
        sql = sql & vbCrLf & "drop view [dbo].[vUrzedySkarbowe]"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        ' SQL Server fixes the columns of a view that uses * when the view is created. Rebuilding
        ' it after the ALTER makes the star cover the new column.
        sql = "CREATE VIEW dbo.vUrzedySkarbowe AS" & vbCrLf
        sql = sql & "SELECT dbo.UrzedySkarbowe.*" & vbCrLf
        sql = sql & ",dbo.adresy.ulica,dbo.adresy.nrdomu,dbo.adresy.nrmieszkania,dbo.adresy.kod,dbo.adresy.gminadzielnica,dbo.adresy.miasto" & vbCrLf
        sql = sql & "FROM dbo.UrzedySkarbowe INNER JOIN dbo.adresy ON dbo.UrzedySkarbowe.id_adres=dbo.adresy.id" & vbCrLf
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        Return result

    End Function

    ''' <summary>
    ''' Creates Komornicy only when it does not exist. Unlike the drop-and-recreate steps, this one
    ''' keeps any rows already in the table.
    ''' </summary>
    Private Function Execute_1_4() As Boolean
        Dim ret As Integer = 0
        Dim result As Boolean = True
        Dim sql As String

        sql = "if not exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[Komornicy]') and OBJECTPROPERTY(id, N'IsUserTable') = 1)" & vbCrLf
        sql = sql & "begin" & vbCrLf
        sql = sql & "CREATE TABLE [dbo].[Komornicy] (" & vbCrLf
        sql = sql & vbTab & "[ID] [int] IDENTITY (1, 1) NOT NULL ," & vbCrLf
        sql = sql & vbTab & "[NAZWA] [nvarchar] (200) COLLATE Polish_CI_AS NOT NULL ," & vbCrLf
        sql = sql & vbTab & "[KOD] [nvarchar] (8) COLLATE Polish_CI_AS NULL ," & vbCrLf
        sql = sql & vbTab & "[MIASTO] [nvarchar] (30) COLLATE Polish_CI_AS NULL ," & vbCrLf
        sql = sql & vbTab & "[ULICA] [nvarchar] (50) COLLATE Polish_CI_AS NULL ," & vbCrLf
        sql = sql & vbTab & "[NRDOMU] [nvarchar] (10) COLLATE Polish_CI_AS NULL ," & vbCrLf
        sql = sql & vbTab & "[NRMIESZKANIA] [nvarchar] (10) COLLATE Polish_CI_AS NULL ," & vbCrLf
        sql = sql & vbTab & "[TELEFON] [nvarchar] (20) COLLATE Polish_CI_AS NULL ," & vbCrLf
        sql = sql & vbTab & "[KontoBankowe] [nvarchar] (100) COLLATE Polish_CI_AS NULL " & vbCrLf
        sql = sql & ") ON [PRIMARY]" & vbCrLf
        sql = sql & "end"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        Return result

    End Function

    ''' <summary>
    ''' Turns off auto_close on the database whose name comes from the settings' CommonDbName, not
    ''' necessarily the database the connection string opens.
    ''' </summary>
    Private Function Execute_1_5() As Boolean
        Dim ret As Integer = 0
        Dim CommonName As String = GetSettings().CommonDbName
        Dim sql As String
        ' Doubling each closing bracket keeps the name a valid bracket-delimited identifier, even
        ' when the name itself contains ']'.
        sql = "alter database [" & CommonName.Replace("]", "]]") & "] set auto_close off"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        ' Returns True whatever ExecuteQuery reports, so this step never marks the update as
        ' failed.
        Return True

    End Function

    ''' <summary>
    ''' Drops and recreates progver, with an identity ID as its clustered primary key. Any rows it
    ''' held before this step are removed.
    ''' </summary>
    Private Function Execute_1_6() As Boolean
        Dim ret As Integer = 0
        Dim result As Boolean = True
        Dim sql As String


        ' The drop has no line break before it, which T-SQL accepts because the IF statement may
        ' be followed directly by the statement it guards.
        sql = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[progver]') and OBJECTPROPERTY(id, N'IsUserTable') = 1)"
        sql = sql & "drop table [dbo].[progver]"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        sql = "CREATE TABLE [dbo].[progver] ("
        sql = sql & vbTab & "[ID] [int] IDENTITY (1, 1) NOT NULL ,"
        sql = sql & vbTab & "[program] [nvarchar] (20) COLLATE Polish_CI_AS NOT NULL ,"
        sql = sql & vbTab & "[fversion] [nvarchar] (20) COLLATE Polish_CI_AS NULL ,"
        sql = sql & vbTab & "[fdate] [smalldatetime] NULL ,"
        sql = sql & vbTab & "[lversion] [nvarchar] (20) COLLATE Polish_CI_AS NULL ,"
        sql = sql & vbTab & "[ldate] [smalldatetime] NULL "
        sql = sql & ") ON [PRIMARY]"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        ' The key is added in a second call after CREATE TABLE, and each call's result is checked
        ' separately.
        sql = "ALTER TABLE [dbo].[progver] WITH NOCHECK ADD "
        sql = sql & vbTab & "CONSTRAINT [PK_progver] PRIMARY KEY  CLUSTERED "
        sql = sql & vbTab & "("
        sql = sql & vbTab & vbTab & "[ID]"
        sql = sql & vbTab & ")  ON [PRIMARY] "
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        Return result

    End Function
    ''' <summary>
    ''' Adds podateklin1 when missing, then sets it only on the KSIEGA_KONFIGURACJA row whose
    ''' ROK_OBRACHUNK equals the current calendar year.
    ''' </summary>
    Private Function Execute_1_61() As Boolean
        Dim ret As Integer = 0
        Dim result As Boolean = True
        Dim sql As String

        ' NOT NULL with DEFAULT 0 lets the column be added to a table that already has rows,
        ' because existing rows get 0.
        sql = "if not exists (select * from dbo.syscolumns where id = object_id(N'[dbo].[KSIEGA_KONFIGURACJA]') and name='podateklin1')"
        sql = sql & vbCrLf & "begin"
        sql = sql & vbCrLf & "ALTER TABLE KSIEGA_KONFIGURACJA ADD podateklin1 [decimal] (18,2) NOT NULL DEFAULT 0"
        sql = sql & vbCrLf & "end"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        ' The UPDATE runs in a separate call from the ALTER, because one T-SQL batch cannot refer
        ' to a column that same batch adds.
        sql = "if exists (select * from dbo.syscolumns where id = object_id(N'[dbo].[KSIEGA_KONFIGURACJA]') and name='podateklin1')"
        sql = sql & vbCrLf & "begin"
        sql = sql & vbCrLf & "UPDATE KSIEGA_KONFIGURACJA SET podateklin1=19 WHERE ROK_OBRACHUNK=" & DateTime.Now.Year
        sql = sql & vbCrLf & "end"
        Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        ' ret still holds the ALTER's result, since the UPDATE's return value is not assigned. An
        ' update that matches no row therefore does not affect the outcome.
        If ret = 0 Then
            result = False
        End If

        Return result

    End Function
    ''' <summary>
    ''' Adds kodurzedupit, sets it to an empty string in every row, and rebuilds vUrzedySkarbowe
    ''' with an explicit column list that includes it.
    ''' </summary>
    Private Function Execute_1_7() As Boolean
        Dim ret As Integer = 0
        Dim result As Boolean = True
        Dim sql As String

        ' The column is added only when missing, so repeating the step does not fail on the ALTER.
        sql = "if not exists (select * from dbo.syscolumns where id = object_id(N'[dbo].[UrzedySkarbowe]') and name='kodurzedupit')"
        sql = sql & vbCrLf & "begin"
        sql = sql & vbCrLf & "ALTER TABLE UrzedySkarbowe ADD kodurzedupit [nvarchar] (20) COLLATE Polish_CI_AS NULL"
        sql = sql & vbCrLf & "end"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        ' The fill is a separate call because the column cannot be referenced in the batch that
        ' adds it. Its return value is not kept, so it does not affect the step's result.
        sql = "if exists (select * from dbo.syscolumns where id = object_id(N'[dbo].[UrzedySkarbowe]') and name='kodurzedupit')"
        sql = sql & vbCrLf & "begin"
        sql = sql & vbCrLf & "UPDATE UrzedySkarbowe SET kodurzedupit=''"
        sql = sql & vbCrLf & "end"
        Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        sql = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[vUrzedySkarbowe]') and OBJECTPROPERTY(id, N'IsView') = 1)"
        sql = sql & vbCrLf & "drop view [dbo].[vUrzedySkarbowe]"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        ' This view lists its UrzedySkarbowe columns by name. Step 1.8 later rebuilds it with * so
        ' that it covers every column of the table again.
        sql = "CREATE VIEW dbo.vUrzedySkarbowe AS SELECT dbo.UrzedySkarbowe.id,dbo.UrzedySkarbowe.nazwa,dbo.UrzedySkarbowe.KONTO,dbo.UrzedySkarbowe.RachBank_ID,dbo.UrzedySkarbowe.kodurzedupit"
        sql = sql & vbCrLf & ",dbo.adresy.ulica,dbo.adresy.nrdomu,dbo.adresy.nrmieszkania,dbo.adresy.kod,dbo.adresy.gminadzielnica,dbo.adresy.miasto "
        sql = sql & vbCrLf & "FROM dbo.UrzedySkarbowe INNER JOIN dbo.adresy ON dbo.UrzedySkarbowe.id_adres=dbo.adresy.id"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        If ret = 0 Then
            result = False
        End If

        Return result

    End Function
    ''' <summary>
    ''' Rebuilds vUrzedySkarbowe with the * form used in 1.3, replacing the explicit column list
    ''' that step 1.7 created.
    ''' </summary>
    Private Function Execute_1_8() As Boolean
        Dim ret As Integer = 0
        Dim result As Boolean = True
        Dim sql As String

        sql = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[vUrzedySkarbowe]') and OBJECTPROPERTY(id, N'IsView') = 1)"
        sql = sql & vbCrLf & "drop view [dbo].[vUrzedySkarbowe]"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        ' Because * is fixed when the view is created, this view exposes every UrzedySkarbowe
        ' column present at that moment, including KONTOVAT7 and kodurzedupit.
        sql = "CREATE VIEW dbo.vUrzedySkarbowe AS" & vbCrLf
        sql = sql & "SELECT dbo.UrzedySkarbowe.*" & vbCrLf
        sql = sql & ",dbo.adresy.ulica,dbo.adresy.nrdomu,dbo.adresy.nrmieszkania,dbo.adresy.kod,dbo.adresy.gminadzielnica,dbo.adresy.miasto" & vbCrLf
        sql = sql & "FROM dbo.UrzedySkarbowe INNER JOIN dbo.adresy ON dbo.UrzedySkarbowe.id_adres=dbo.adresy.id" & vbCrLf
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        If ret = 0 Then
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Adds two countries to the limit table seeded in 1.2 and updates the values of several
    ''' existing ones.
    ''' </summary>
    Private Function Execute_1_81() As Boolean
        Dim ret As Integer = 0
        Dim result As Boolean = True
        Dim sql As String

        ' The inserts do not check for existing codes, and their results are overwritten before
        ' the first check. Only the UPDATE calls decide the outcome of this step.
        sql = "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('BG','Bułgaria',35791)"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        sql = "INSERT INTO SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ(KOD,NAZWA,LIMIT)VALUES('RO','Rumunia',32702)"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        ' Each UPDATE matches rows by KOD. For example, the 'CY' row seeded with 34220 in 1.2
        ' becomes 35000 here.
        sql = "UPDATE SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ set LIMIT=35000 WHERE KOD='CY'"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        sql = "UPDATE SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ set LIMIT=43420 WHERE KOD='CZ'"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        sql = "UPDATE SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ set LIMIT=37551 WHERE KOD='DK'"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        sql = "UPDATE SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ set LIMIT=36203 WHERE KOD='LT'"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        sql = "UPDATE SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ set LIMIT=34433 WHERE KOD='LV'"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        sql = "UPDATE SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ set LIMIT=35000 WHERE KOD='PT'"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        sql = "UPDATE SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ set LIMIT=35000 WHERE KOD='SK'"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        sql = "UPDATE SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ set LIMIT=33869 WHERE KOD='SE'"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        sql = "UPDATE SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ set LIMIT=34671 WHERE KOD='HU'"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        sql = "UPDATE SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ set LIMIT=79465 WHERE KOD='GB'"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        sql = "UPDATE SL_KSIEGA_LIMITYSPRZEDAZYWYSYLKOWEJ set LIMIT=35000 WHERE KOD='IT'"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)
        If ret = 0 Then
            result = False
        End If

        Return result
    End Function

    ''' <summary>
    ''' Changes the type of NUMER_BANKU in banki to nullable nvarchar(10). This step's outcome
    ''' depends on that one ALTER.
    ''' </summary>
    Private Function Execute_1_9() As Boolean
        Dim ret As Integer = 0
        Dim result As Boolean = True
        Dim sql As String

        ' ALTER COLUMN states the full column definition, including the collation and NULL, so the
        ' column ends up exactly as written here.
        sql = "ALTER TABLE dbo.banki ALTER COLUMN NUMER_BANKU [nvarchar] (10) COLLATE Polish_CI_AS NULL"
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        If ret = 0 Then
            result = False
        End If

        Return result
    End Function

    ''' <summary>
    ''' Changes ULICA in ADRESY to nullable nvarchar(50). As the last step, its number matches
    ''' CurrentVersion.
    ''' </summary>
    Private Function Execute_1_91() As Boolean
        Dim ret As Integer = 0
        Dim result As Boolean = True
        Dim sql As String


        ' vUrzedySkarbowe reads ULICA from adresy, so the view returns the column with the
        ' definition set here.
        sql = "ALTER TABLE dbo.ADRESY ALTER COLUMN ULICA [nvarchar] (50) COLLATE Polish_CI_AS NULL "
        ret = Lanlerix.Common.ADONET.ExecuteQuery(_ConnectionString, sql, False)

        If ret = 0 Then
            result = False
        End If
        Return result
    End Function

End Class
