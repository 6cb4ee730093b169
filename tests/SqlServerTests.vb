Imports System.Data.SqlClient
Imports Xunit
Imports Lanlerix.Common

' The SQL Server stand-in (stubs/SqlServer) through the program's own data code (ADONET) and SqlClient.
<Collection("SqlServer")>
Public Class SqlServerTests
    ''' <summary>
    ''' Shared by every class in the "SqlServer" collection: xUnit builds it once and passes the
    ''' same instance to each test's constructor, which gives per-database connection strings, the
    ''' server name and the data folder.
    ''' </summary>
    Private ReadOnly F As SqlServerFixture

    Public Sub New(ByVal Fixture As SqlServerFixture)
        F = Fixture
    End Sub

    ' A database script as the program runs it (batches split on LF GO LF).
    Private Sub RunScript(ByVal Db As String, ByVal Script As String)
        ' CRLF is turned into LF first so that the split on LF GO LF also cuts scripts saved with
        ' CRLF; a GO at the very end leaves an empty last piece, e.g. "A" LF "GO" LF "B" LF "GO"
        ' LF gives "A", "B" and "".
        For Each batch As String In Script.Replace(vbCrLf, vbLf).Split(New String() {vbLf & "GO" & vbLf}, StringSplitOptions.None)
            ' Blank pieces are skipped, and each remaining batch goes in order through its own
            ' ExecuteQuery call against the named database.
            If batch.Trim() <> "" Then ADONET.ExecuteQuery(F.ConnectionString(Db), batch.Trim(), True)
        Next
    End Sub

    Private Sub NewDatabase(ByVal Db As String)
        ' The empty database name in the connection string lets CREATE DATABASE run before the
        ' database exists; DDL reports -1 rows.
        Assert.Equal(-1, ADONET.ExecuteQuery(F.ConnectionString(""), "CREATE DATABASE [" & Db & "]", True))
        ' The schema the tests rely on: adresy numbers ids from 1, its text columns compare as
        ' Polish_CI_AS, banki has no keys, and DESCRIPTION holds exactly one row, TEST / 1.0.
        RunScript(Db, "CREATE TABLE [dbo].[adresy] ([id] [int] IDENTITY (1, 1) NOT NULL, [ulica] [nvarchar] (50) COLLATE Polish_CI_AS NULL," & vbLf &
            " [kod] [nvarchar] (6) COLLATE Polish_CI_AS NULL, [data] [smalldatetime] NULL, [kwota] [money] NULL, [stawka] [decimal](18, 2) NULL, [aktywny] [bit] NULL," & vbLf &
            " CONSTRAINT [PK_adresy] PRIMARY KEY CLUSTERED ([id]) ON [PRIMARY]) ON [PRIMARY]" & vbLf & "GO" & vbLf &
            "CREATE TABLE [dbo].[banki] ([id] [int] IDENTITY (1, 1) NOT NULL, [nazwa] [nvarchar] (100) NULL, [id_adres] [int] NULL) ON [PRIMARY]" & vbLf & "GO" & vbLf &
            "if not exists (select * from dbo.sysobjects where id = object_id(N'[dbo].[DESCRIPTION]') and OBJECTPROPERTY(id, N'IsUserTable') = 1)" & vbLf &
            "CREATE TABLE [dbo].[DESCRIPTION] ([TYPE] [nvarchar] (10) NOT NULL, [VERSION] [nvarchar] (10) NOT NULL)" & vbLf & "GO" & vbLf &
            "INSERT INTO DESCRIPTION (TYPE, VERSION) VALUES ('TEST', '1.0')" & vbLf & "GO" & vbLf)
    End Sub

    ' Create a database, run its script, insert with SCOPE_IDENTITY, read back with TOP, ISNULL, + and a date literal.
    <Fact>
    Public Sub CreateScriptInsertAndSelect()
        NewDatabase("Firma1")
        Dim cs As String = F.ConnectionString("Firma1")
        ' ExecuteInsertQuery returns the new identity as a Long, so the first row of a new table
        ' gets 1 and the next gets 2.
        Assert.Equal(1L, ADONET.ExecuteInsertQuery(cs, "INSERT INTO adresy (ulica, kod, data, kwota, stawka, aktywny) VALUES ('Długa 5', '00-950', '3/7/2011', 1234.5, 19, 1)", "adresy"))
        Assert.Equal(2L, ADONET.ExecuteInsertQuery(cs, "INSERT INTO adresy (ulica, kod, data, kwota, aktywny) VALUES (NULL, '31-100', '12/31/2012', 10, 0)", "adresy"))
        ' an address and its bank in one batch, the bank taking the new address id inline
        Assert.Equal(2, ADONET.ExecuteQuery(cs, "INSERT INTO adresy (ulica) VALUES ('Krótka')INSERT INTO banki (nazwa, id_adres) VALUES ('PKO', scope_identity())"))

        ' The third address has no date, so only ids 2 and 1 pass the filter and come back in that
        ' order; ISNULL turns id 2's NULL street into '', leaving "31-100 ".
        Dim dt As DataTable = ADONET.GetQuery(cs, "SELECT TOP 2 id, kod + ' ' + ISNULL(ulica,'') , data, kwota, stawka, aktywny, 'nr'=id FROM dbo.adresy WHERE data >= '3/7/2011' ORDER BY id DESC", True)
        Assert.Equal(2, dt.Rows.Count)
        ' The unnamed expression column gets the name the data adapter makes up for it.
        Assert.Equal("Column1", dt.Columns(1).ColumnName)
        Assert.Equal("31-100 ", dt.Rows(0)(1))
        Assert.Equal("00-950 Długa 5", dt.Rows(1)(1))
        ' The literal '3/7/2011' is read month first, so it is 7 March.
        Assert.Equal(New Date(2011, 3, 7), dt.Rows(1)("data"))
        Assert.Equal(1234.5D, CDec(dt.Rows(1)("kwota")))
        ' decimal(18, 2) keeps two places, so the stored 19 reads back as 19.00.
        Assert.Equal("19.00", CDec(dt.Rows(1)("stawka")).ToString(Globalization.CultureInfo.InvariantCulture))
        ' bit columns come back as Boolean.
        Assert.Equal(True, dt.Rows(1)("aktywny"))
        Assert.Equal(1, dt.Rows(1)("nr"))
        ' CONVERT style 104 gives the dd.mm.yyyy date the lists show
        Assert.Equal("07.03.2011 - 07.03.2011", ADONET.GetQuery(cs, "SELECT CONVERT(varchar(10),data,104) + ' - ' + CONVERT(varchar(10),data,104) FROM adresy WHERE id=1").Rows(0)(0))
        ' 'pko' finds 'PKO', and the join finds 'Krótka' because scope_identity() gave the bank
        ' the id of the address inserted just before it in the same batch.
        Assert.Equal("Krótka", ADONET.GetQuery(cs, "SELECT a.ulica FROM banki b INNER JOIN adresy a ON a.id = b.id_adres WHERE b.nazwa = 'pko'").Rows(0)(0))
        ' upper-cased statements compare case-insensitively, Polish letters too
        Assert.Equal(1, ADONET.GetQuery(cs, "SELECT ID FROM ADRESY WHERE ULICA = 'DŁUGA 5'").Rows.Count)
        ' DELETE t FROM t JOIN …, as the pay calculation clears old results of removed components
        Assert.Equal(1, ADONET.ExecuteQuery(cs, "DELETE adresy FROM adresy INNER JOIN banki ON banki.id_adres = adresy.id WHERE banki.nazwa = 'PKO' and adresy.ulica = 'Krótka'"))
        ' Three addresses were inserted and the joined DELETE removed one.
        Assert.Equal(2, ADONET.GetQuery(cs, "SELECT id FROM adresy").Rows.Count)
    End Sub

    ' ExecuteNonQuery counts: exact for DML, -1 for DDL and IF blocks, 0 when nothing matched (the update code's failure).
    <Fact>
    Public Sub RowCountsAndErrorNumbers()
        NewDatabase("Firma2")
        Dim cs As String = F.ConnectionString("Firma2")
        ' Counts of the three statements in one batch add up: 1 + 1 + 1.
        Assert.Equal(3, ADONET.ExecuteQuery(cs, "INSERT INTO banki (nazwa) VALUES ('a') INSERT INTO banki (nazwa) VALUES ('b') UPDATE banki SET id_adres = 7 WHERE nazwa = 'a'"))
        Assert.Equal(0, ADONET.ExecuteQuery(cs, "UPDATE banki SET nazwa = 'x' WHERE id = 99"))
        Assert.Equal(-1, ADONET.ExecuteQuery(cs, "if not exists (select * from syscolumns where id = object_id('banki') and name = 'numer_banku')" & vbLf & "begin ALTER TABLE [dbo].[banki] ADD [NUMER_BANKU] [nvarchar] (10) NULL end"))
        ' Widening the column to nvarchar(20) shows up below as a syscolumns length of 40, since
        ' that length is in bytes at two bytes per character.
        Assert.Equal(-1, ADONET.ExecuteQuery(cs, "ALTER TABLE [dbo].[banki] ALTER COLUMN [NUMER_BANKU] [nvarchar] (20) COLLATE Polish_CI_AS NULL"))
        Assert.Equal(40, ADONET.GetQuery(cs, "SELECT length FROM syscolumns WHERE id = object_id('banki') AND name = 'NUMER_BANKU'").Rows(0)(0))

        ' SqlClient is used directly here so that the thrown SqlException and its Number can be
        ' checked.
        Using c As New SqlConnection(cs)
            c.Open()
            ' A missing table is expected to give number 208.
            Dim ex As SqlException = Assert.Throws(Of SqlException)(Sub() Call New SqlCommand("SELECT * FROM nieistniejaca", c).ExecuteNonQuery())
            Assert.Equal(208, ex.Number)
            ' Switching to a database that does not exist is expected to give number 911.
            ex = Assert.Throws(Of SqlException)(Sub() c.ChangeDatabase("BrakTakiejBazy"))
            Assert.Equal(911, ex.Number)
        End Using
        ' the program's existence test: a missing table gives an empty result to a silent GetQuery
        Assert.Equal(0, ADONET.GetQuery(F.ConnectionString("Firma2"), "SELECT * FROM brak", True).Rows.Count)
    End Sub

    ' A pooled connection comes back in its login database, without the temp tables of its last user.
    <Fact>
    Public Sub PoolResetAndCrossDatabase()
        NewDatabase("Firma3")
        ' Both connections below use this same string, so the second can take the pooled
        ' connection the first released.
        Dim cs As String = F.ConnectionString("master")
        Using c As New SqlConnection(cs)
            c.Open()
            c.ChangeDatabase("Firma3")
            Assert.Equal("Firma3", c.Database)
            ' The temp table lives only in this session; adresy is empty, so it gets no rows.
            Call New SqlCommand("CREATE TABLE #MyTempTable (id INT) INSERT INTO #MyTempTable SELECT id FROM adresy", c).ExecuteNonQuery()
        End Using
        Using c As New SqlConnection(cs)
            c.Open()
            ' The pooled connection is back in master, not in Firma3.
            Assert.Equal("master", c.Database)
            ' 'test' matches the stored 'TEST' case-insensitively through a three-part name, so
            ' the count is 1 and minus 1 gives 0.
            Assert.Equal(0, CInt(New SqlCommand("SELECT count(*) FROM Firma3.dbo.DESCRIPTION WHERE Firma3.dbo.DESCRIPTION.TYPE = 'test'", c).ExecuteScalar()) - 1)
            ' The temp table made by the previous user of the pooled connection is gone.
            Assert.Throws(Of SqlException)(Sub() Call New SqlCommand("SELECT * FROM #MyTempTable", c).ExecuteNonQuery())
        End Using
        Dim dbs As DataTable = ADONET.GetQuery(cs, "select name, filename from sysdatabases ORDER BY name")
        ' Names are compared upper-cased, so the case in which sysdatabases stores them does not
        ' matter.
        Assert.Contains(dbs.Rows.Cast(Of DataRow)(), Function(r) CStr(r("name")).ToUpper() = "FIRMA3")
    End Sub

    ' BACKUP / RESTORE as file copies; sp_detach_db and sp_attach_db; DROP DATABASE.
    <Fact>
    Public Sub BackupRestoreDetachAttachDrop()
        NewDatabase("Firma4")
        Dim m As String = F.ConnectionString("master")
        Dim bak As String = System.IO.Path.Combine(F.DataDir, "kopie", "Firma4.bak")
        Assert.Equal(-1, ADONET.ExecuteQuery(m, "BACKUP DATABASE [Firma4] TO DISK = '" & bak & "'"))
        ' DESCRIPTION has exactly the one row from NewDatabase, so 1 row is deleted.
        Assert.Equal(1, ADONET.ExecuteQuery(F.ConnectionString("Firma4"), "DELETE FROM DESCRIPTION"))
        ' WITH REPLACE lets the backup overwrite the database, which still exists.
        Assert.Equal(-1, ADONET.ExecuteQuery(m, "RESTORE DATABASE [Firma4] FROM DISK = '" & bak & "' WITH REPLACE"))
        ' The deleted row is back, so the backup was taken before the DELETE.
        Assert.Equal("1.0", ADONET.GetQuery(F.ConnectionString("Firma4"), "SELECT VERSION FROM DESCRIPTION").Rows(0)(0))

        ADONET.ExecuteQuery(m, "sp_detach_db 'Firma4'")
        Assert.Equal(0, ADONET.GetQuery(m, "select name from sysdatabases where name = 'Firma4'").Rows.Count)
        ' The database is attached again from its own file in DataDir, named after the database.
        Assert.Equal(-1, ADONET.ExecuteQuery(m, "EXEC sp_attach_db @dbname = N'Firma4', @filename1 = N'" & System.IO.Path.Combine(F.DataDir, "Firma4.sqlite") & "'"))
        Assert.Equal("1.0", ADONET.GetQuery(F.ConnectionString("Firma4"), "SELECT VERSION FROM DESCRIPTION").Rows(0)(0))
        Assert.Equal(-1, ADONET.ExecuteQuery(m, "DROP DATABASE [Firma4]"))
        Assert.Equal(0, ADONET.GetQuery(m, "select name from sysdatabases where name = 'Firma4'").Rows.Count)
    End Sub

    ' The program's DatabaseManager: a database made from a script file, found in the list, its
    ' DESCRIPTION read, detached, attached again by its file name and dropped.
    <Fact>
    Public Sub DatabaseManagerCreatesListsAttachesAndDrops()
        Dim script As String = System.IO.Path.Combine(F.DataDir, "firma.sql")
        ' The script uses the same LF GO LF batch separators, with type FIRMA and version 1.88.
        System.IO.File.WriteAllText(script, "CREATE TABLE [dbo].[DESCRIPTION] ([TYPE] [nvarchar] (10) NOT NULL, [VERSION] [nvarchar] (10) NOT NULL) ON [PRIMARY]" & vbLf &
            "GO" & vbLf & "INSERT INTO DESCRIPTION (TYPE, VERSION) VALUES ('FIRMA', '1.88')" & vbLf & "GO" & vbLf)
        GardaLin.Common.Status = New Lanlerix.frmMessage
        Dim dbm As New GardaLin.DatabaseManager(F.ServerName, True, SqlServerFixture.Login, SqlServerFixture.Password)
        ' The trailing slash matters because file names are appended to this folder by plain
        ' concatenation, as in the attach below.
        Dim dir As String = F.DataDir & "/"
        dbm.CreateDB("Firma6_firma", dir, script)
        Dim typ As GardaLin.DbManager.enProgram, ver As String = ""
        ' ReadDescription fills typ and ver by reference; the stored type FIRMA comes back as
        ' enProgram.Firma.
        Assert.True(dbm.ReadDescription("Firma6_firma", typ, ver))
        Assert.Equal(GardaLin.DbManager.enProgram.Firma, typ)
        Assert.Equal("1.88", ver)
        Dim names As List(Of String) = dbm.GetDatabases().Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("name"))).ToList()
        Assert.Contains("Firma6_firma", names)
        Assert.True(dbm.DetachDB("Firma6_firma", False))
        ' Detaching a second time returns False because the database is no longer attached.
        Assert.False(dbm.DetachDB("Firma6_firma", False))
        ' The data file is looked for as the database name plus "_dat.mdf" in the folder given to
        ' CreateDB.
        Assert.True(dbm.AttachDB("Firma6_firma", dir & "Firma6_firma_dat.mdf"))
        Assert.True(dbm.ReadDescription("Firma6_firma", typ, ver))
        Assert.True(dbm.DeleteDB("Firma6_firma"))
        ' The connection the DatabaseManager class holds is shared, so it is closed through the
        ' class rather than through dbm.
        GardaLin.DatabaseManager.CloseConnection()
    End Sub

    ' New SQL with parameters (sp_executesql), and the inline table-valued function the pay code joins.
    <Fact>
    Public Sub ParametersAndTableFunction()
        NewDatabase("Firma5")
        Dim cs As String = F.ConnectionString("Firma5")
        ADONET.ExecuteQuery(cs, "CREATE FUNCTION dbo.fnBanki (@adres int) RETURNS TABLE AS RETURN (SELECT id, nazwa FROM banki WHERE id_adres = @adres)")
        ' This bank points to address 5, which need not exist, because fnBanki is only called with
        ' that id.
        ADONET.ExecuteQuery(cs, "INSERT INTO banki (nazwa, id_adres) VALUES ('BPH', 5)")
        Using c As New SqlConnection(cs)
            c.Open()
            Dim cmd As New SqlCommand("INSERT INTO adresy (ulica, data, kwota) VALUES (@u, @d, @k)", c)
            cmd.Parameters.AddWithValue("@u", "Nowa")
            ' A leap day checks that a Date parameter goes through without being shifted.
            cmd.Parameters.AddWithValue("@d", New Date(2020, 2, 29))
            cmd.Parameters.AddWithValue("@k", 12.34D)
            ' The parameterised INSERT reports exactly one row.
            Assert.Equal(1, cmd.ExecuteNonQuery())
            Dim q As New SqlCommand("SELECT ulica, kwota FROM adresy WHERE data = @d AND YEAR(data) = 2020 AND MONTH(data) = 2", c)
            q.Parameters.AddWithValue("@d", New Date(2020, 2, 29))
            Using r As SqlDataReader = q.ExecuteReader()
                Assert.True(r.Read())
                Assert.Equal("Nowa", r.GetString(0))
                ' The money column returns the parameter's 12.34 as a Decimal.
                Assert.Equal(12.34D, r.GetDecimal(1))
            End Using
            ' a rolled back transaction leaves nothing behind
            Dim tx As SqlTransaction = c.BeginTransaction()
            ' The command must be given tx, because SqlClient refuses to run a command without the
            ' transaction on a connection that has a pending local transaction.
            Assert.Equal(1, New SqlCommand("DELETE FROM adresy WHERE ulica = 'Nowa'", c, tx).ExecuteNonQuery())
            tx.Rollback()
            ' After the rollback the deleted row counts again.
            Assert.Equal(1, CInt(New SqlCommand("SELECT count(*) FROM adresy WHERE ulica = 'Nowa'", c).ExecuteScalar()))
        End Using
        ' ON 1 = 1 attaches every row fnBanki(5) returns to the 'Nowa' address, so nazwa is BPH.
        Dim dt As DataTable = ADONET.GetQuery(cs, "SELECT a.id, f.nazwa FROM adresy a LEFT JOIN dbo.fnBanki(5) As f ON 1 = 1 WHERE a.ulica = 'Nowa'")
        Assert.Equal("BPH", dt.Rows(0)("nazwa"))
    End Sub
End Class
