' Upgrades the schema of a company database to the version held in CurrentVersion, then checks
' that the calling program meets a minimum version for that schema. TestAndExecute reads the
' stored version through GetDatabaseVersion; when it is lower than CurrentVersion, Execute runs,
' in ascending order, every Execute_* step whose threshold is above the stored version. Each step
' reports success as a Boolean, and Execute combines them into one flag. DESCRIPTION.version is
' rewritten to CurrentVersion only when that flag is true. The shared Status form must be created
' before Execute runs, because Execute reports progress through it.
Imports System.Data.SqlClient
Imports Lanlerix.Common

Public Class FirmaUpdate

    ''' <summary>
    ''' Built once in the constructor from the database name; every query in the class runs against
    ''' it.
    ''' </summary>
    Private _ConnectionString As String
    ''' <summary>
    ''' Also shown in the progress message and quoted into the ALTER DATABASE statement of
    ''' Execute_1_6_5.
    ''' </summary>
    Private _DatabaseName As String

    ''' <summary>
    ''' Target schema version, written back to DESCRIPTION as text such as "1.88". It must equal the
    ''' highest threshold tested in Execute. Raising it without adding a matching step would stamp
    ''' databases that were never changed.
    ''' </summary>
    Private Const CurrentVersion As Decimal = 1.88

    ''' <summary>
    ''' The database name is resolved to a connection string here, once, so every later call of this
    ''' instance targets the same database.
    ''' </summary>
    Public Sub New(ByVal DatabaseName As String)
        _DatabaseName = DatabaseName
        _ConnectionString = GetConnectionString(_DatabaseName)
    End Sub

    ''' <summary>
    ''' Test kompatybilności wersji bazy z programem
    ''' + przeprowadzenie aktualizacji jesli zachodzi taka konieczność
    ''' </summary>
    ''' <param name="ProgramVersion">Wersja programu</param>
    Public Sub TestAndExecute(ByVal ProgramType As DbManager.enProgram, ByVal ProgramVersion As String)
        ' Paired with TraceProcEnd at the end of the method.
        TRACES.TraceProcStart("TestAndExecute: Firma")

        ' The stored version uses a period, e.g. '1.88'. Any comma is rewritten to a period and
        ' the value is parsed with the invariant culture, independent of the current culture.
        Dim version As Decimal = Decimal.Parse(GetDatabaseVersion().Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)

        'Brak bazy
        If version = 0 Then
            ' A stored version of zero stops here, before both the upgrade and the compatibility
            ' check. An empty DESCRIPTION table does not lead here, because GetDatabaseVersion
            ' returns "1.0" in that case.
            Exit Sub
        End If

        'Sprawdzenie czy baza nie wymaga czasem aktualizacji
        If version < CurrentVersion Then
            ' The form is created before Execute because Execute calls Status.ShowStatus. It is
            ' closed below on both the success and the failure path.
            Status = New Lanlerix.frmMessage
            Status.ShowMessage("Proszę czekać." & vbNewLine & "Trwa aktualizacja bazy danych '" & _DatabaseName & "'")
            ' Example: a stored "1.65" parses to 1.65D, so Execute runs the eleven steps from
            ' Execute_1_6_6 through Execute_1_88.
            Dim ok As Boolean = Execute(version)
            If ok Then
                'Aktualizacja wersji bazy
                Dim q As String = "UPDATE DESCRIPTION SET version='" & CurrentVersion.ToString.Replace(",", ".").Trim & "'"
                ADONET.ExecuteQuery(_ConnectionString, q, False)
            Else
                ' The stored version stays unchanged, so the next call reruns every step above it.
                ' Steps with an existence guard then skip their work, while unguarded ALTERs
                ' execute again.
                MsgBox("Aktualizacja zakończona niepowodzeniem" & vbNewLine & "Skontaktuj się z producentem", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground, "Update")
            End If

            Status.Close()

        End If

        ' Runs whether the upgrade was skipped, succeeded or failed.
        CheckDbCompability(ProgramType, ProgramVersion)

        TRACES.TraceProcEnd("TestAndExecute: Firma")
    End Sub

    ''' <summary>
    ''' Returns the first column of the first DESCRIPTION row as text. When the table has no rows it
    ''' returns "1.0". That value parses below 1.1, so Execute_1_1 runs and inserts the missing row.
    ''' </summary>
    Public Function GetDatabaseVersion() As String
        Dim rk As DataTable
        Dim q As String = "SELECT version FROM DESCRIPTION"
        rk = ADONET.GetQuery(_ConnectionString, q, False, "FirmaUpdate")
        If rk.Rows.Count = 0 Then
            GetDatabaseVersion = "1.0"
        Else
            GetDatabaseVersion = rk.Rows(0)(0).ToString()
        End If
    End Function

    ''' <summary>
    ''' Maps the program type to a four-part minimum version. A program below that minimum gets a
    ''' warning box, but the method neither throws nor returns a result, so the caller carries on.
    ''' </summary>
    Public Sub CheckDbCompability(ByVal ProgramType As DbManager.enProgram, ByVal ProgramVersion As String)
        Dim requiredVersion As String = ""
        Select Case ProgramType
            Case DbManager.enProgram.Kadry, DbManager.enProgram.KadryPodatnik, DbManager.enProgram.KadryMikro, DbManager.enProgram.KadryPlus
                requiredVersion = "5.4.2.10"

            Case DbManager.enProgram.KPiR, DbManager.enProgram.KPiRPlus
                requiredVersion = "1.0.0.15"

            Case DbManager.enProgram.Magazyn, DbManager.enProgram.MagazynPlus, DbManager.enProgram.Fakturowanie, DbManager.enProgram.FakturowaniePlus
                requiredVersion = "2.0.0.23"
        End Select

        ' CompareVersion returns True when ProgramVersion is equal to or higher than
        ' requiredVersion, so the warning appears only for an older program.
        If Not CompareVersion(requiredVersion, ProgramVersion) Then
            Dim msg As String = "Wymagana (minimalna) wersja programu to: " & requiredVersion & vbNewLine
            msg &= "Nalezy dokonać aktualizacji programu"

            MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground, "UWAGA")
        Else
            Exit Sub
        End If

        Exit Sub
    End Sub

    'Porównanie wersji Ver względen ReqVer
    'true - wersja zgodna
    Private Function CompareVersion(ByVal ReqVer As String, ByVal Ver As String) As Boolean
        ' Both strings are split on periods and indexed at positions 0 to 3, so each needs at
        ' least four parts.
        Dim vreq() As String = ReqVer.Split(CChar("."))
        Dim v() As String = Ver.Split(CChar("."))
        For i As Integer = 0 To 3
            ' Val reads the leading digits as a number, so "10" compares above "9" numerically
            ' rather than as text.
            If Val(vreq(i)) > Val(v(i)) Then
                Return False
            ElseIf Val(vreq(i)) < Val(v(i)) Then
                Return True
            End If
        Next i
        ' All four parts are equal, which counts as compatible.
        Return True
    End Function

    ''' <summary>
    ''' Each threshold is tested with its own If rather than ElseIf, so a database runs every step
    ''' above its version, oldest first. A failing step clears allOk but does not stop the later
    ''' steps.
    ''' </summary>
    Private Function Execute(ByVal Version As Decimal) As Boolean
        Dim allOk As Boolean = True

        ' Progress is reported only as 1 before the steps and 100 after them.
        Status.ShowStatus(1)

        ' The Decimal comparison keeps the steps in ascending order. Example: 1.6 runs everything
        ' from Execute_1_6_1 onward, while 1.61 skips that step.
        If Version < 1.1 Then
            If Not Execute_1_1() Then allOk = False
        End If

        If Version < 1.2 Then
            If Not Execute_1_2() Then allOk = False
        End If

        If Version < 1.3 Then
            If Not Execute_1_3() Then allOk = False
        End If

        If Version < 1.4 Then
            If Not Execute_1_4() Then allOk = False
        End If

        If Version < 1.5 Then
            If Not Execute_1_5() Then allOk = False
        End If

        If Version < 1.6 Then
            If Not Execute_1_6() Then allOk = False
        End If

        If Version < 1.61 Then
            If Not Execute_1_6_1() Then allOk = False
        End If

        ' No step exists for 1.62, so a database stored at 1.61 or 1.62 goes on to the 1.63 step.
        If Version < 1.63 Then
            If Not Execute_1_6_3() Then allOk = False
        End If

        If Version < 1.64 Then
            If Not Execute_1_6_4() Then allOk = False
        End If

        If Version < 1.65 Then
            If Not Execute_1_6_5() Then allOk = False
        End If

        If Version < 1.66 Then
            If Not Execute_1_6_6() Then allOk = False
        End If

        If Version < 1.7 Then
            If Not Execute_1_7() Then allOk = False
        End If

        If Version < 1.8 Then
            If Not Execute_1_8() Then allOk = False
        End If

        If Version < 1.81 Then
            If Not Execute_1_81() Then allOk = False
        End If

        If Version < 1.82 Then
            If Not Execute_1_82() Then allOk = False
        End If

        If Version < 1.83 Then
            If Not Execute_1_83() Then allOk = False
        End If

        If Version < 1.84 Then
            If Not Execute_1_84() Then allOk = False
        End If

        If Version < 1.85 Then
            If Not Execute_1_85() Then allOk = False
        End If

        If Version < 1.86 Then
            If Not Execute_1_86() Then allOk = False
        End If

        If Version < 1.87 Then
            If Not Execute_1_87() Then allOk = False
        End If

        ' A new step must be added after this one, with a threshold equal to the new
        ' CurrentVersion.
        If Version < 1.88 Then
            If Not Execute_1_88() Then allOk = False
        End If

        'Done
        Status.ShowStatus(100)

        Execute = allOk
    End Function

    ''' <summary>
    ''' Inserts the DESCRIPTION row that later version reads and the final UPDATE depend on. It runs
    ''' only for versions below 1.1, including the "1.0" returned for an empty table. The "1.1" it
    ''' writes is overwritten by CurrentVersion once all steps succeed.
    ''' </summary>
    Private Function Execute_1_1() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = "INSERT INTO DESCRIPTION(TYPE,VERSION) VALUES('FIRMA','1.1')"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        ' In this and the later steps, a return of 0 from ExecuteQuery is counted as failure.
        If ret = 0 Then
            allOk = False
        End If

        Execute_1_1 = allOk
    End Function

    Private Function Execute_1_2() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' This ADD has no existence guard, so it runs again on any later retry of this step.
        q &= "ALTER TABLE dbo.FIRMA ADD MALY_PODATNIK [bit] NULL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        Execute_1_2 = allOk
    End Function
    Private Function Execute_1_3() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' Widens REPREZENTANT to 200 characters, keeps it nullable and fixes the collation.
        q &= "ALTER TABLE dbo.FIRMA ALTER COLUMN [REPREZENTANT] [nvarchar] (200) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        Execute_1_3 = allOk
    End Function
    Private Function Execute_1_4() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        q &= "ALTER TABLE dbo.FIRMA ADD [PFRONNrrejestru] [nvarchar] (100) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        Execute_1_4 = allOk
    End Function

    Private Function Execute_1_5() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' Makes typ NOT NULL. SQL Server rejects this ALTER while any row still holds NULL in that
        ' column.
        q = "ALTER TABLE dbo.Deklaracje ALTER COLUMN typ [nvarchar] (10) COLLATE Polish_CI_AS NOT NULL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If


        Execute_1_5 = allOk
    End Function
    Private Function Execute_1_6() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' The syscolumns guard makes this ADD a no-op when the column already exists. Its result
        ' is not counted toward allOk.
        q = "if not exists (select * from dbo.syscolumns where id = object_id(N'[dbo].[FIRMA]') and name='PLATNIK_VAT')"
        q &= "begin" & vbNewLine
        q &= "ALTER TABLE dbo.FIRMA ADD PLATNIK_VAT [bit] NULL"
        q &= vbNewLine & "end"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)

        ' cdefault is 0 when no default is bound to the column. The default of 1 is added only in
        ' that case, and this must come after the column is created above.
        q = "if (select cdefault from dbo.syscolumns where id = object_id(N'[dbo].[FIRMA]') and name='PLATNIK_VAT') = 0"
        q &= "begin" & vbNewLine
        q &= "ALTER TABLE [dbo].[FIRMA] WITH NOCHECK ADD "
        q &= vbTab & "CONSTRAINT [DF_FIRMA_PLATNIK_VAT] DEFAULT (1) FOR [PLATNIK_VAT]"
        q &= vbNewLine & "end"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)

        ' Gives every row with ARCHIWUM = 0 the value 1, since rows that existed before the column
        ' was added got NULL.
        q = "UPDATE FIRMA SET PLATNIK_VAT=1 WHERE ARCHIWUM=0"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        ' Widens the ADRESY text columns one at a time, and each result counts toward allOk.
        q = "ALTER TABLE dbo.ADRESY ALTER COLUMN ULICA [nvarchar] (50) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        q = "ALTER TABLE dbo.ADRESY ALTER COLUMN TELEFON [nvarchar] (30) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        q = "ALTER TABLE dbo.ADRESY ALTER COLUMN FAX [nvarchar] (30) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        q = "ALTER TABLE dbo.ADRESY ALTER COLUMN EMAIL [nvarchar] (50) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If


        ' The result of this ALTER is not counted toward allOk.
        q = "ALTER TABLE dbo.SlwKONTRAHENT ALTER COLUMN TELEFON [nvarchar] (30) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)

        ' Drops IMAGES when it exists, so any stored images are discarded before the table is
        ' recreated.
        q = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[IMAGES]') and OBJECTPROPERTY(id, N'IsUserTable') = 1)"
        q &= vbNewLine & "drop table [dbo].[IMAGES]"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)

        q = "CREATE TABLE [dbo].[IMAGES] ("
        q &= vbNewLine & vbTab & "[ID] [int] IDENTITY (1, 1) NOT NULL ,"
        q &= vbNewLine & "   [TYP] [int] NULL ,"
        q &= vbNewLine & vbTab & "[width] [int] NULL ,"
        q &= vbNewLine & vbTab & "[height] [int] NULL ,"
        q &= vbNewLine & vbTab & "[img] [image] NULL "
        q &= vbNewLine & ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        ' The clustered primary key on ID is added in a second statement, so it depends on the
        ' CREATE above having succeeded.
        q = "ALTER TABLE [dbo].[IMAGES] WITH NOCHECK ADD "
        q &= vbNewLine & vbTab & "CONSTRAINT [PK_IMAGES] PRIMARY KEY  CLUSTERED "
        q &= vbNewLine & vbTab & "("
        q &= vbNewLine & vbTab & vbTab & "[ID]"
        q &= vbNewLine & vbTab & ")  ON [PRIMARY] "
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        Execute_1_6 = allOk
    End Function

    Private Function Execute_1_6_1() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' Sets NAZWA to 120 characters. Execute_1_6_6 later sets it to 180 and Execute_1_83
        ' changes FIRMA.NAZWA, a different table.
        q = "ALTER TABLE dbo.SlwKONTRAHENT ALTER COLUMN NAZWA [nvarchar] (120) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        ' Only the NAZWA change counts toward allOk; this result is ignored.
        q = "ALTER TABLE dbo.SlwKONTRAHENT ALTER COLUMN NAZWA1 [nvarchar] (255) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)

        Execute_1_6_1 = allOk
    End Function

    Private Function Execute_1_6_3() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' Drops, fixes and rebuilds in that order. The unique index must be gone while symbols are
        ' rewritten, and it can only be rebuilt once no duplicates remain. The sysindexes lookup
        ' matches the index name on any table.
        q = "IF EXISTS (SELECT name FROM sysindexes"
        q &= " WHERE name = 'IDX_KSYMBOL')"
        q &= " DROP INDEX dbo.SlwKONTRAHENT.IDX_KSYMBOL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        ' PoprawSymbolKontrahenta returns 1 in every case, so this check never clears allOk.
        ret = PoprawSymbolKontrahenta()
        If ret = 0 Then
            allOk = False
        End If


        ' Fails if duplicate SYMBOL values survive the passes of PoprawSymbolKontrahenta.
        q = "CREATE  UNIQUE  INDEX [IDX_KSYMBOL] ON [dbo].[SlwKONTRAHENT]([SYMBOL]) ON [PRIMARY]"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        Execute_1_6_3 = allOk
    End Function

    Private Function Execute_1_6_4() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' The two column guards make reruns harmless, and their results are not counted.
        q = "if not exists (select * from dbo.syscolumns where id = object_id(N'[dbo].[SlwKONTRAHENT]') and name='BLOKADA_SPRZEDAZ')"
        q &= "begin" & vbNewLine
        q &= "ALTER TABLE dbo.SlwKONTRAHENT ADD [BLOKADA_SPRZEDAZ] [int] NULL "
        q &= vbNewLine & "end"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)

        q = "if not exists (select * from dbo.syscolumns where id = object_id(N'[dbo].[SlwKONTRAHENT]') and name='BLOKADA_GOTOWKA')"
        q &= "begin" & vbNewLine
        q &= "ALTER TABLE dbo.SlwKONTRAHENT ADD [BLOKADA_GOTOWKA] [int] NULL "
        q &= vbNewLine & "end"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)

        ' The three currency tables are dropped when present and recreated empty, so any existing
        ' rates and tables are lost.
        q = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[slwWaluta]') and OBJECTPROPERTY(id, N'IsUserTable') = 1)"
        q &= vbNewLine & "drop table [dbo].[slwWaluta]"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        q = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[slwWalutaKurs]') and OBJECTPROPERTY(id, N'IsUserTable') = 1)"
        q &= vbNewLine & "drop table [dbo].[slwWalutaKurs]"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        q = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[slwWalutaTabela]') and OBJECTPROPERTY(id, N'IsUserTable') = 1)"
        q &= vbNewLine & "drop table [dbo].[slwWalutaTabela]"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        q = "CREATE TABLE [dbo].[slwWaluta] ("
        q &= vbNewLine & vbTab & "[ID] [int] IDENTITY (1, 1) NOT NULL ,"
        q &= vbNewLine & vbTab & "[SYMBOL] [nvarchar] (5) COLLATE Polish_CI_AS NOT NULL ,"
        q &= vbNewLine & vbTab & "[NAZWA] [nvarchar] (20) COLLATE Polish_CI_AS NULL ,"
        q &= vbNewLine & vbTab & "[MNOZNIK] [int] NULL ,"
        q &= vbNewLine & vbTab & "[AKTYWNA] [bit] NULL "
        q &= vbNewLine & ") ON [PRIMARY]"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        q = "CREATE TABLE [dbo].[slwWalutaKurs] ("
        q &= vbNewLine & vbTab & "[ID] [int] IDENTITY (1, 1) NOT NULL ,"
        q &= vbNewLine & vbTab & "[tabID] [int] NULL ,"
        q &= vbNewLine & vbTab & "[DATA] [smalldatetime] NOT NULL ,"
        q &= vbNewLine & vbTab & "[SYMBOL] [nvarchar] (5) COLLATE Polish_CI_AS NOT NULL ,"
        q &= vbNewLine & vbTab & "[KURS] [decimal](19, 4) NOT NULL "
        q &= vbNewLine & ") ON [PRIMARY]"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        q = "CREATE TABLE [dbo].[slwWalutaTabela] ("
        q &= vbNewLine & vbTab & "[ID] [int] IDENTITY (1, 1) NOT NULL ,"
        q &= vbNewLine & vbTab & "[DATA] [smalldatetime] NOT NULL ,"
        q &= vbNewLine & vbTab & "[NAZWA] [nvarchar] (20) COLLATE Polish_CI_AS NULL "
        q &= vbNewLine & ") ON [PRIMARY]"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        ' Primary keys are added only after all three CREATE statements.
        q = "ALTER TABLE [dbo].[slwWaluta] WITH NOCHECK ADD "
        q &= vbNewLine & vbTab & "CONSTRAINT [PK_slwWaluta] PRIMARY KEY  CLUSTERED "
        q &= vbNewLine & vbTab & "("
        q &= vbNewLine & vbTab & vbTab & "[ID]"
        q &= vbNewLine & vbTab & ")  ON [PRIMARY] "
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        q = "ALTER TABLE [dbo].[slwWalutaKurs] WITH NOCHECK ADD "
        q &= vbNewLine & vbTab & "CONSTRAINT [PK_slwWalutaKurs] PRIMARY KEY  CLUSTERED "
        q &= vbNewLine & vbTab & "("
        q &= vbNewLine & vbTab & vbTab & "[ID]"
        q &= vbNewLine & vbTab & ")  ON [PRIMARY] "
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        q = "ALTER TABLE [dbo].[slwWalutaTabela] WITH NOCHECK ADD "
        q &= vbNewLine & vbTab & "CONSTRAINT [PK_slwWalutaTabela] PRIMARY KEY  CLUSTERED "
        q &= vbNewLine & vbTab & "("
        q &= vbNewLine & vbTab & vbTab & "[ID]"
        q &= vbNewLine & vbTab & ")  ON [PRIMARY] "
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        ' Enforces one slwWaluta row per currency symbol.
        q = " CREATE  UNIQUE  INDEX [IDX_WALUTA_SYMBOL] ON [dbo].[slwWaluta]([SYMBOL]) ON [PRIMARY]"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        Execute_1_6_4 = allOk
    End Function

    Private Function Execute_1_6_5() As Boolean
        Dim ret As Integer = 0
        ' The database name is bracket-quoted with any ] doubled, so "a]b" becomes [a]]b].
        Dim q As String = "alter database [" & Replace(_DatabaseName, "]", "]]") & "] set auto_close off"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)

        ' Returns True whatever the ALTER DATABASE returned.
        Execute_1_6_5 = True
    End Function

    Private Function Execute_1_6_6() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' Its result is ignored, and the step always reports success.
        q = "ALTER TABLE dbo.SlwKONTRAHENT ALTER COLUMN NAZWA [nvarchar] (180) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)

        Execute_1_6_6 = allOk
    End Function

    ''' <summary>
    ''' Makes SlwKONTRAHENT.SYMBOL non-null and unique so that Execute_1_6_3 can build IDX_KSYMBOL.
    ''' </summary>
    Private Function PoprawSymbolKontrahenta() As Integer
        Dim ret As Integer = 1
        Dim q As String

        ' NULL symbols become 'K' first. COUNT(SYMBOL) skips NULLs, so without this they would
        ' never be found as duplicates; they now join any existing 'K' group and are renumbered
        ' with it.
        q = "UPDATE SlwKONTRAHENT SET SYMBOL ='K' WHERE SYMBOL is null"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)

        ' Runs up to four passes, because renamed symbols can collide with existing ones. Example:
        ' two 'ABC' rows become 'ABC1' and 'ABC2', which may clash with an 'ABC1' already present.
        ' The loop stops early once a pass finds no duplicates.
        For pet As Integer = 0 To 3
            q = "select SYMBOL,count(SYMBOL) as cnt from SlwKONTRAHENT group by SYMBOL having count(SYMBOL)>1"
            Dim RkDuble As DataTable = ADONET.GetQuery(_ConnectionString, q, False, "ADO.NET")

            Dim sSYMBOL As String
            If Not IsNothing(RkDuble) Then
                If Not IsNothing(RkDuble.Rows) Then
                    If RkDuble.Rows.Count > 0 Then
                        For i As Integer = 0 To RkDuble.Rows.Count - 1
                            sSYMBOL = ADONET.CorrectNull(RkDuble.Rows(i)("SYMBOL"), "")
                            ' Single quotes in the symbol are doubled so the literal stays valid
                            ' T-SQL.
                            q = "select ID from SlwKONTRAHENT WHERE SYMBOL ='" & Replace(sSYMBOL, "'", "''") & "'"
                            Dim DualDetail As DataTable = ADONET.GetQuery(_ConnectionString, q, False, "ADO.NET")
                            If Not IsNothing(DualDetail) Then
                                If Not IsNothing(DualDetail.Rows) Then
                                    If DualDetail.Rows.Count > 0 Then
                                        ' The query has no ORDER BY, so which row receives which
                                        ' suffix depends on the order SQL Server returns the rows.
                                        For j As Integer = 0 To DualDetail.Rows.Count - 1
                                            Dim ID As Integer = DualDetail.Rows(j)("ID")
                                            ' Appends the 1-based position to every row of the
                                            ' group, including the first. Example: three 'X' rows
                                            ' become 'X1', 'X2' and 'X3'.
                                            q = "UPDATE SlwKONTRAHENT" & " SET SYMBOL ='" & Replace(sSYMBOL, "'", "''") & (j + 1) & "'" & " WHERE ID=" & ID
                                            ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
                                        Next
                                    End If
                                End If
                            End If

                        Next
                    Else
                        Exit For
                    End If
                End If
            End If
        Next

        ' The result is forced to 1 whatever the individual updates returned.
        ret = 1
        PoprawSymbolKontrahenta = ret

    End Function

    Private Function Execute_1_7() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' All four code columns are added together, but only when kodformaprawna is missing. The
        ' guard checks that one column only.
        q = "if not exists (select * from dbo.syscolumns where id = object_id(N'[dbo].[FIRMA]') and name='kodformaprawna') "
        q &= "begin" & vbNewLine
        q &= "ALTER TABLE [dbo].[FIRMA] ADD [kodformaprawna] [nvarchar] (3) COLLATE Polish_CI_AS NULL" & vbNewLine
        q &= "ALTER TABLE [dbo].[FIRMA] ADD [kodszczegolowaformaprawna] [nvarchar] (3) COLLATE Polish_CI_AS NULL" & vbNewLine
        q &= "ALTER TABLE [dbo].[FIRMA] ADD [kodformawlasnosci] [nvarchar] (3) COLLATE Polish_CI_AS NULL" & vbNewLine
        q &= "ALTER TABLE [dbo].[FIRMA] ADD [kodwielkoscpracodawcy] [nvarchar] (3) COLLATE Polish_CI_AS NULL" & vbNewLine
        q &= "end"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If


        ' Runs on every call of this step, outside the guard. It blanks all four codes on every
        ' FIRMA row, and its result is not counted.
        q = "UPDATE [dbo].[FIRMA] SET kodwielkoscpracodawcy='',kodformawlasnosci='',kodszczegolowaformaprawna='',kodformaprawna=''" & vbNewLine
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)

        Execute_1_7 = allOk
    End Function

    Private Function Execute_1_8() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' The whole batch sits inside one IF NOT EXISTS: create the table, add its key and seed
        ' two groups. A rerun on an existing table skips the seeding entirely.
        q = "if not exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[slwGrupyKh]') and OBJECTPROPERTY(id, N'IsUserTable') = 1)"
        q &= vbNewLine & "begin"
        q &= vbNewLine & "CREATE TABLE [dbo].[slwGrupyKh] ("
        q &= vbNewLine & "[ID] [int] IDENTITY (1, 1) NOT NULL ,"
        q &= vbNewLine & "[Nazwa] [nvarchar] (25) COLLATE Polish_CI_AS NOT NULL ,"
        q &= vbNewLine & "[Parent] [int] NULL ,"
        q &= vbNewLine & "[Kolejnosc] [tinyint] NULL "
        q &= vbNewLine & ") ON [PRIMARY]"


        q &= vbNewLine & "ALTER TABLE [dbo].[slwGrupyKh] WITH NOCHECK ADD "
        q &= vbNewLine & "CONSTRAINT [PK_GrpKONTRAHENT] PRIMARY KEY  CLUSTERED "
        q &= vbNewLine & "("
        q &= vbNewLine & "[ID]"
        q &= vbNewLine & ")  ON [PRIMARY] "

        ' IDENTITY_INSERT is switched on only around the inserts, so the two default groups get
        ' the fixed IDs 1 and 2. It is switched off again before the batch ends.
        q &= vbNewLine & "SET IDENTITY_INSERT slwGrupyKh ON"
        q &= vbNewLine & "INSERT INTO slwGrupyKh(ID,NAZWA,Parent,Kolejnosc) VALUES(1,'Podstawowa',0,0)"
        q &= vbNewLine & "INSERT INTO slwGrupyKh(ID,NAZWA,Parent,Kolejnosc) VALUES(2,'Druga',0,1)"
        q &= vbNewLine & "SET IDENTITY_INSERT slwGrupyKh OFF"


        q &= vbNewLine & "end"

        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)

        ' The step always reports success, because ret is never checked.
        Execute_1_8 = allOk
    End Function

    Private Function Execute_1_81() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' Adds PESEL, FPESEL and NR_REJ_AUTA together, guarded only by PESEL being absent.
        ' NR_REJ_AUTA starts at 21 characters, and Execute_1_88 widens it.
        q = "if not exists (select * from dbo.syscolumns where id = object_id(N'[dbo].[SlwKONTRAHENT]') and name='PESEL') "
        q &= "begin" & vbNewLine
        q &= "ALTER TABLE [dbo].[SlwKONTRAHENT] ADD [PESEL] [nvarchar] (11) COLLATE Polish_CI_AS NULL" & vbNewLine
        q &= "ALTER TABLE [dbo].[SlwKONTRAHENT] ADD [FPESEL] [bit] NULL" & vbNewLine
        q &= "ALTER TABLE [dbo].[SlwKONTRAHENT] ADD [NR_REJ_AUTA] [nvarchar] (21) COLLATE Polish_CI_AS NULL " & vbNewLine
        q &= "end"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)


        Execute_1_81 = allOk
    End Function

    Private Function Execute_1_82() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' The column is added only when missing, and the step always reports success.
        q = "if not exists (select * from dbo.syscolumns where id = object_id(N'[dbo].[WSPOLNICY]') and name='WYLACZULGEPODATK')"
        q &= vbNewLine & "begin"
        q &= vbNewLine & "ALTER TABLE [dbo].[WSPOLNICY] ADD [WYLACZULGEPODATK] [bit] NULL "
        q &= vbNewLine & "end"

        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        Execute_1_82 = allOk
    End Function

    Private Function Execute_1_83() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' Widens FIRMA.NAZWA to 220 characters.
        q = "ALTER TABLE dbo.FIRMA ALTER COLUMN NAZWA [nvarchar] (220) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        Execute_1_83 = allOk
    End Function

    Private Function Execute_1_84() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' This ADD has no existence guard, so it runs again on a retry.
        q &= "ALTER TABLE dbo.FIRMA ADD METODA_KASOWA [bit] NULL"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        Execute_1_84 = allOk
    End Function

    Private Function Execute_1_85() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' Widens NIP to 25 characters.
        q = "ALTER TABLE dbo.SlwKONTRAHENT ALTER COLUMN NIP [nvarchar] (25) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        Execute_1_85 = allOk
    End Function

    Private Function Execute_1_86() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' Adds BIC only when missing, and the result is not counted.
        q = "if not exists (select * from dbo.syscolumns where id = object_id(N'[dbo].[FIRMAKONTA]') and name='BIC') "
        q &= "begin" & vbNewLine
        q &= "ALTER TABLE [dbo].[FIRMAKONTA] ADD [BIC] [nvarchar] (15) COLLATE Polish_CI_AS NULL" & vbNewLine
        q &= "end"
        ret = ADONET.ExecuteQuery( _ConnectionString, q, False)


        Execute_1_86 = allOk
    End Function

    Private Function Execute_1_87() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' Widens the NAZWA column that Execute_1_6_4 created at 20 characters to 40. The result is
        ' ignored.
        q &= "ALTER TABLE dbo.slwWaluta ALTER COLUMN [NAZWA] [nvarchar] (40) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)

        Execute_1_87 = allOk
    End Function

    Private Function Execute_1_88() As Boolean
        Dim ret As Integer = 0
        Dim allOk As Boolean = True
        Dim q As String = ""

        ' Widens NR_REJ_AUTA from the 21 characters set in Execute_1_81 to 50. This step's result
        ' does count toward allOk.
        q &= "ALTER TABLE [dbo].[SlwKONTRAHENT] ALTER COLUMN [NR_REJ_AUTA] [nvarchar] (50) COLLATE Polish_CI_AS NULL"
        ret = ADONET.ExecuteQuery(_ConnectionString, q, False)
        If ret = 0 Then
            allOk = False
        End If

        Execute_1_88 = allOk
    End Function

End Class
