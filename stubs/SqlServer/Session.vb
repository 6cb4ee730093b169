' A stand-in for Microsoft SQL Server (not the real product): one client connection. It answers
' pre-login and login, then runs SQL batches and sp_executesql calls on the SQLite file of its
' current database, sending result sets, DONE row counts and ERROR tokens.
Imports Microsoft.Data.Sqlite
Imports System.Net.Sockets

Public Class Session
    Private ReadOnly Client As TcpClient
    Private ReadOnly Net As NetworkStream
    Private PacketSize As Integer = 4096
    Public Spid As Integer
    Public Conn As SqliteConnection
    Public CurrentDb As String = "master"
    Private LoginDb As String = "master"
    Private User As String = ""
    Public ReadOnly Vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Public Functions As New Dictionary(Of String, Tuple(Of String(), String))(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Attached As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly ToAttach As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Public LastRowCount As Long
    Private NoCount As Boolean
    Private W As New TdsWriter()
    Private DoneTok As Integer = &HFD
    Private RW As Rewriter
    Private Shared NextSpid As Integer = 50

    Public Sub New(c As TcpClient)
        Client = c : Net = c.GetStream()
        Spid = Threading.Interlocked.Increment(NextSpid)
        RW = New Rewriter(Me)
    End Sub

    ' ------------------------------------------------------------ packets

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got = 0
        While got < n
            Dim r = Net.Read(b, got, n - got)
            If r <= 0 Then Return Nothing
            got += r
        End While
        Return b
    End Function

    ''' <summary>One message: its packet type, the status of its first packet, the joined payload.</summary>
    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim ms As New MemoryStream()
        Dim first = True
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            Dim len = (CInt(h(2)) << 8) Or h(3)
            If first Then type = h(0) : status = h(1) : first = False
            Dim body = ReadExact(len - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Public Sub Run()
        Try
            Do
                Dim type = 0, status = 0
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                Dim loginOk = True
                Try
                    If (status And &H18) <> 0 Then ResetConnection()
                    Select Case type
                        Case &H12 : PreLogin()
                        Case &H10 : loginOk = Login(msg)
                        Case &H1 : SqlBatch(msg)
                        Case &H3 : Rpc(msg)
                        ' An attention is only answered with DONE_ATTN and nothing is cancelled,
                        ' because each request has been answered in full before the next message
                        ' is read; SQL Server stops the running request.
                        Case &H6 : W.Done(TdsWriter.DONE_ATTN, 0, 0)
                        Case &HE : Transaction(msg)
                        Case Else
                            W.Info(40000, "This request is not supported by the stand-in server.", True)
                            W.Done(TdsWriter.DONE_ERROR, 0, 0)
                    End Select
                Catch ex As Exception When Not TypeOf ex Is IOException
                    Dim e = MapError(ex)
                    W.Buf.SetLength(0)
                    W.Info(e.Number, e.Message, True, e.Severity)
                    W.Done(TdsWriter.DONE_ERROR, 0, 0)
                End Try
                W.Send(Net, PacketSize)
                If Not loginOk Then Exit Do
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As Exception
            Console.Error.WriteLine($"[{Spid}] {ex}")
        Finally
            If Conn IsNot Nothing Then Conn.Dispose()
            Client.Close()
        End Try
    End Sub

    Private Sub PreLogin()
        ' options: VERSION, ENCRYPTION (2 = not supported), INSTOPT, THREADID, MARS
        Dim opts As Integer()() = {New Integer() {0, 6}, New Integer() {1, 1}, New Integer() {2, 1}, New Integer() {3, 0}, New Integer() {4, 1}}
        Dim off = opts.Length * 5 + 1
        For Each o In opts
            W.B(o(0)) : W.B(off >> 8) : W.B(off And &HFF) : W.B(0) : W.B(o(1))
            off += o(1)
        Next
        W.B(&HFF)
        W.Bytes({15, 0, 7, &HD0, 0, 0}) : W.B(2) : W.B(0) : W.B(0)
    End Sub

    Private Shared Function LoginText(m As Byte(), at As Integer) As String
        Dim off = BitConverter.ToUInt16(m, at), len = BitConverter.ToUInt16(m, at + 2)
        If len = 0 OrElse off + len * 2 > m.Length Then Return ""
        Return Encoding.Unicode.GetString(m, off, len * 2)
    End Function

    Private Function Login(m As Byte()) As Boolean
        Dim size = BitConverter.ToInt32(m, 8)
        User = LoginText(m, 40)
        Dim pwdOff = BitConverter.ToUInt16(m, 44), pwdLen = BitConverter.ToUInt16(m, 46)
        Dim pb(pwdLen * 2 - 1) As Byte
        For i = 0 To pb.Length - 1
            Dim x = m(pwdOff + i) Xor &HA5
            pb(i) = CByte(((x << 4) And &HF0) Or (x >> 4))
        Next
        Dim pwd = Encoding.Unicode.GetString(pb)
        Dim db = LoginText(m, 68)
        If db = "" Then db = "master"
        ' The user name is never checked: with a password set, any user name that gives that
        ' password logs in, unlike SQL Server, where each login has its own password.
        If Server.Password IsNot Nothing AndAlso pwd <> Server.Password Then
            W.Info(18456, $"Login failed for user '{User}'.", True, 14)
            W.Done(TdsWriter.DONE_ERROR, 0, 0)
            Return False
        End If
        Dim found = Server.Find(db)
        If found Is Nothing Then
            W.Info(4060, $"Cannot open database ""{db}"" requested by the login. The login failed.", True, 11)
            W.Info(18456, $"Login failed for user '{User}'.", True, 14)
            W.Done(TdsWriter.DONE_ERROR, 0, 0)
            Return False
        End If
        OpenDb(found.Item1)
        LoginDb = CurrentDb
        W.EnvChange(1, CurrentDb, "master")
        W.Info(5701, $"Changed database context to '{CurrentDb}'.")
        W.EnvCollation()
        W.EnvChange(2, "us_english", "")
        W.LoginAck()
        If size >= 512 AndAlso size <= 32767 Then PacketSize = size
        W.EnvChange(4, PacketSize.ToString(), PacketSize.ToString())
        W.Done(0, 0, 0)
        Return True
    End Function

    Private TxId As Long

    ''' <summary>SqlTransaction: begin (5), commit (7), rollback (8) as SQLite transactions, told by ENVCHANGE 8/9/10.</summary>
    Private Sub Transaction(m As Byte())
        Dim req = BitConverter.ToUInt16(m, BitConverter.ToInt32(m, 0))
        Dim desc = BitConverter.GetBytes(TxId)
        ' Only begin, commit and rollback requests do anything here. Any other transaction manager
        ' request, such as a save point, gets a bare DONE, unlike SQL Server, which carries it
        ' out.
        Select Case req
            Case 5
                If TxId = 0 Then Run("BEGIN")
                TxId = Spid * 1000000L + (Environment.TickCount And &HFFFFFL) + 1
                W.B(&HE3) : W.U16(1 + 1 + 8 + 1) : W.B(8) : W.B(8) : W.Bytes(BitConverter.GetBytes(TxId)) : W.B(0)
            Case 7, 8
                If TxId <> 0 Then Run(If(req = 7, "COMMIT", "ROLLBACK"))
                W.B(&HE3) : W.U16(1 + 1 + 1 + 8) : W.B(If(req = 7, 9, 10)) : W.B(0) : W.B(8) : W.Bytes(desc)
                TxId = 0
        End Select
        W.Done(0, 0, 0)
    End Sub

    Private Sub ResetConnection()
        If TxId <> 0 Then
            Try
                Run("ROLLBACK")
            Catch ex As SqliteException
            End Try
            TxId = 0
        End If
        Vars.Clear()
        NoCount = False
        If Conn IsNot Nothing Then OpenDb(LoginDb)
    End Sub

    ' ------------------------------------------------------------ the current database

    Public Sub OpenDb(name As String)
        Dim db = Server.Find(name)
        If db Is Nothing Then Throw New SqlError(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.")
        If Conn IsNot Nothing Then Conn.Dispose()
        Attached.Clear() : ToAttach.Clear()
        Conn = Server.Open(db.Item2)
        CurrentDb = db.Item1
        SqlFunctions.Register(Conn)
        Conn.CreateFunction(Of String, Long)("tsql_collen", AddressOf ColLength, True)
        Conn.CreateFunction(Of String, Long)("tsql_xtype", AddressOf XType, True)
        Run("CREATE TEMP VIEW sysobjects AS SELECT rowid AS id, name, CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS xtype, CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS type, 1 AS uid, 0 AS parent_obj, '2000-01-01 00:00:00' AS crdate FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite!_%' ESCAPE '!' AND name NOT LIKE '!_!_%' ESCAPE '!'")
        Run("CREATE TEMP VIEW syscolumns AS SELECT m.rowid AS id, p.name AS name, p.cid + 1 AS colid, CASE WHEN p.dflt_value IS NULL THEN 0 ELSE 1 END AS cdefault, CASE WHEN p.""notnull"" THEN 0 ELSE 1 END AS isnullable, tsql_collen(p.type) AS length, tsql_xtype(p.type) AS xtype, p.type AS typename FROM main.sqlite_master m JOIN pragma_table_info(m.name, 'main') p WHERE m.type IN ('table','view') AND m.name NOT LIKE 'sqlite!_%' ESCAPE '!'")
        Run("CREATE TEMP VIEW sysindexes AS SELECT (SELECT t.rowid FROM main.sqlite_master t WHERE t.type = 'table' AND t.name = m.tbl_name) AS id, m.name AS name, m.rowid AS indid FROM main.sqlite_master m WHERE m.type = 'index'")
        LoadFunctions()
    End Sub

    Private Shared Function ColLength(decl As String) As Long
        Dim scale = 0
        Dim t = ColumnInfo.FromDeclared(decl, scale)
        Dim d = If(decl, "").ToLowerInvariant()
        Dim n = 0
        Dim p = d.IndexOf("("c)
        If p >= 0 Then Integer.TryParse(d.Substring(p + 1).Split(","c, ")"c)(0).Trim(), n)
        If Not t.HasValue Then Return 4
        Select Case t.Value
            Case TdsType.NVarChar : Return If(d.StartsWith("n"), 2, 1) * If(n = 0, 1, n)
            Case TdsType.Int1, TdsType.Bit : Return 1
            Case TdsType.Int2 : Return 2
            Case TdsType.Int8, TdsType.Money, TdsType.Float, TdsType.DateTime : Return 8
            Case TdsType.Dec : Return 9
            Case TdsType.VarBinary : Return 16
        End Select
        Return 4
    End Function

    Private Shared Function XType(decl As String) As Long
        Dim d = If(decl, "").ToLowerInvariant()
        Dim p = d.IndexOf("("c)
        If p >= 0 Then d = d.Substring(0, p)
        Select Case d.Trim()
            Case "nvarchar" : Return 231
            Case "varchar" : Return 167
            Case "char" : Return 175
            Case "nchar" : Return 239
            Case "text" : Return 35
            Case "ntext" : Return 99
            Case "bit" : Return 104
            Case "tinyint" : Return 48
            Case "smallint" : Return 52
            Case "bigint" : Return 127
            Case "money" : Return 60
            Case "decimal" : Return 106
            Case "numeric" : Return 108
            Case "float" : Return 62
            Case "real" : Return 59
            Case "datetime" : Return 61
            Case "smalldatetime" : Return 58
            Case "image" : Return 34
        End Select
        Return 56
    End Function

    Private Sub LoadFunctions()
        Functions.Clear()
        If Scalar("SELECT count(*) FROM main.sqlite_master WHERE name = '__functions'").ToString() = "0" Then Return
        Using cmd = Conn.CreateCommand()
            cmd.CommandText = "SELECT name, params, body FROM main.__functions"
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Functions(r.GetString(0)) = Tuple.Create(r.GetString(1).Split({","c}, StringSplitOptions.RemoveEmptyEntries), r.GetString(2))
                End While
            End Using
        End Using
    End Sub

    Public Sub NeedAttach(db As String)
        If Not Attached.Contains(db) Then ToAttach.Add(db)
    End Sub

    Private Sub DoAttach()
        For Each db In ToAttach.ToList()
            ToAttach.Remove(db)
            If Attached.Contains(db) Then Continue For
            Dim f = Server.Find(db)
            If f Is Nothing Then Throw New SqlError(208, $"Invalid object name '{db}'.")
            Using cmd = Conn.CreateCommand()
                cmd.CommandText = $"ATTACH DATABASE $p AS [{db}]"
                cmd.Parameters.AddWithValue("$p", f.Item2)
                cmd.ExecuteNonQuery()
            End Using
            Attached.Add(db)
        Next
    End Sub

    ' ------------------------------------------------------------ running SQLite

    Private Function Cmd(sqlText As String) As SqliteCommand
        DoAttach()
        Dim c = Conn.CreateCommand()
        c.CommandText = sqlText
        For Each kv In Vars
            If sqlText.IndexOf(kv.Key, StringComparison.OrdinalIgnoreCase) >= 0 Then c.Parameters.AddWithValue(kv.Key.ToLowerInvariant(), If(kv.Value, DBNull.Value))
        Next
        Return c
    End Function

    Private Function Run(sqlText As String) As Integer
        Using c = Cmd(sqlText)
            Return c.ExecuteNonQuery()
        End Using
    End Function

    Private Function Scalar(sqlText As String) As Object
        Using c = Cmd(sqlText)
            Dim v = c.ExecuteScalar()
            Return If(v, DBNull.Value)
        End Using
    End Function

    Private Sub Done(status As Integer, curCmd As Integer, count As Long)
        W.B(DoneTok) : W.U16(status Or TdsWriter.DONE_MORE) : W.U16(curCmd) : W.I64(count)
    End Sub

    Private Shared Function MapError(ex As Exception) As SqlError
        If TypeOf ex Is SqlError Then Return CType(ex, SqlError)
        Dim m = ex.Message
        Dim p = m.IndexOf("SQLite Error ")
        If p >= 0 AndAlso m.IndexOf("'", p) > 0 Then m = m.Substring(m.IndexOf("'", p) + 1).TrimEnd("."c, "'"c)
        Dim after = Function(key As String) As String
                        Dim k = m.IndexOf(key)
                        Return If(k < 0, "", m.Substring(k + key.Length).Trim())
                    End Function
        m = m.Replace("main.", "")
        If m.Contains("no such table:") Then Return New SqlError(208, $"Invalid object name '{after("no such table:")}'.")
        If m.Contains("no such column:") Then Return New SqlError(207, $"Invalid column name '{after("no such column:")}'.")
        If m.Contains("UNIQUE constraint failed:") Then Return New SqlError(2627, $"Violation of UNIQUE KEY constraint. Cannot insert duplicate key in object 'dbo.{after("UNIQUE constraint failed:").Split("."c)(0)}'.", 14)
        If m.Contains("NOT NULL constraint failed:") Then
            Dim tc = after("NOT NULL constraint failed:").Split("."c)
            Return New SqlError(515, $"Cannot insert the value NULL into column '{tc.Last()}', table '{tc(0)}'; column does not allow nulls. INSERT fails.")
        End If
        If m.Contains("already exists") Then Return New SqlError(2714, $"There is already an object named '{m.Split(" "c).Reverse().Skip(2).FirstOrDefault()}' in the database.")
        If m.Contains("duplicate column name:") Then Return New SqlError(2705, $"Column names in each table must be unique. Column name '{after("duplicate column name:")}' is specified more than once.")
        If m.Contains("no such function:") Then Return New SqlError(195, $"'{after("no such function:")}' is not a recognized built-in function name.", 15)
        If m.Contains("syntax error") OrElse m.Contains("incomplete input") Then
            Dim q = m.IndexOf("near """)
            Dim nearTok = If(q >= 0, m.Substring(q + 6).Split(""""c)(0), "")
            Return New SqlError(102, $"Incorrect syntax near '{nearTok}'.", 15)
        End If
        If m.Contains("Must add values for the following parameters:") Then Return New SqlError(137, $"Must declare the scalar variable ""{after("parameters:")}"".", 15)
        Return New SqlError(50000, m)
    End Function

    ' ------------------------------------------------------------ batches and RPC

    Private Sub SqlBatch(m As Byte())
        Dim hdr = If(m.Length >= 4, BitConverter.ToInt32(m, 0), 0)
        If hdr < 4 OrElse hdr > m.Length Then hdr = 0
        RunBatch(Encoding.Unicode.GetString(m, hdr, m.Length - hdr))
        W.Done(0, 0, 0)
    End Sub

    ''' <summary>Runs every statement of a batch; the first error ends the batch with an ERROR token.</summary>
    Private Function RunBatch(text As String) As Boolean
        Try
            Dim toks = Sql.Tokenize(text)
            For Each s In Sql.Parse(toks)
                Exec(s)
            Next
            Return True
        Catch ex As Exception
            Dim e = MapError(ex)
            If Environment.GetEnvironmentVariable("SQLSTUB_TRACE") = "1" Then Console.Error.WriteLine($"[{Spid}] error {e.Number}: {e.Message}{vbLf}  in: {text}")
            W.Info(e.Number, e.Message, True, e.Severity)
            W.B(DoneTok) : W.U16(TdsWriter.DONE_ERROR Or TdsWriter.DONE_MORE) : W.U16(0) : W.I64(0)
            Return False
        End Try
    End Function

    Private Sub Rpc(m As Byte())
        Dim p = BitConverter.ToInt32(m, 0)
        Dim nameLen = BitConverter.ToUInt16(m, p) : p += 2
        Dim name As String
        If nameLen = &HFFFF Then
            Dim id = BitConverter.ToUInt16(m, p) : p += 2
            name = If(id = 10, "sp_executesql", "#" & id)
        Else
            name = Encoding.Unicode.GetString(m, p, nameLen * 2) : p += nameLen * 2
        End If
        p += 2 ' option flags
        Dim values As New List(Of Tuple(Of String, Object))
        Try
            While p < m.Length
                If m(p) = &H80 OrElse m(p) = &HFF OrElse m(p) = &HFE Then Exit While
                Dim nl = m(p) : p += 1
                Dim pn = Encoding.Unicode.GetString(m, p, nl * 2) : p += nl * 2
                p += 1 ' status
                values.Add(Tuple.Create(pn, RpcValue(m, p)))
            End While
        Catch ex As Exception
            W.Info(8016, "The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. " & ex.Message, True)
            W.Done(TdsWriter.DONE_ERROR, 0, 0)
            Return
        End Try
        ' Only sp_executesql can be called by RPC. Any other procedure, whether given by name or
        ' by id, gets error 2812, whereas SQL Server runs it.
        If Not name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse values.Count = 0 Then
            W.Info(2812, $"Could not find stored procedure '{name}'.", True)
            W.Done(TdsWriter.DONE_ERROR, 0, 0)
            Return
        End If
        For Each v In values.Skip(2)
            Vars(v.Item1.ToLowerInvariant()) = v.Item2
        Next
        DoneTok = &HFF
        Dim ok = RunBatch(CStr(values(0).Item2))
        DoneTok = &HFD
        ' No OUTPUT parameter values are sent back. SQL Server returns each one in a RETURNVALUE
        ' token.
        W.B(&H79) : W.I32(If(ok, 0, 1))
        W.B(&HFE) : W.U16(If(ok, 0, TdsWriter.DONE_ERROR)) : W.U16(&HE0) : W.I64(0)
        For Each v In values.Skip(2)
            Vars.Remove(v.Item1)
        Next
    End Sub

    ''' <summary>One RPC parameter value (TYPE_INFO and data) as a value SQLite can bind.</summary>
    Private Shared Function RpcValue(m As Byte(), ByRef p As Integer) As Object
        Dim t = m(p) : p += 1
        Dim fixedLen = 0
        Select Case t
            Case &H1F : Return DBNull.Value
            Case &H30, &H32 : fixedLen = 1
            Case &H34 : fixedLen = 2
            Case &H38, &H3B, &H7A, &H3A : fixedLen = 4
            Case &H7F, &H3E, &H3C, &H3D : fixedLen = 8
        End Select
        Dim data As Byte()
        If fixedLen > 0 Then
            data = m.Skip(p).Take(fixedLen).ToArray() : p += fixedLen
            Return Decode(t, 0, data)
        End If
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                p += 1
                Dim l = m(p) : p += 1
                If l = 0 Then Return DBNull.Value
                data = m.Skip(p).Take(l).ToArray() : p += l
                Return Decode(t, 0, data)
            Case &H6A, &H6C
                p += 1
                Dim scale = m(p + 1) : p += 2
                Dim l = m(p) : p += 1
                If l = 0 Then Return DBNull.Value
                data = m.Skip(p).Take(l).ToArray() : p += l
                Return Decode(t, scale, data)
            Case &H28
                Dim l = m(p) : p += 1
                If l = 0 Then Return DBNull.Value
                Dim days = m(p) Or (CInt(m(p + 1)) << 8) Or (CInt(m(p + 2)) << 16) : p += 3
                Return New Date(1, 1, 1).AddDays(days).ToString(SqlFunctions.DateFormat, Globalization.CultureInfo.InvariantCulture)
            Case &H2A, &H29, &H2B
                Dim scale = m(p) : p += 1
                Dim l = m(p) : p += 1
                If l = 0 Then Return DBNull.Value
                data = m.Skip(p).Take(l).ToArray() : p += l
                If t = &H29 Then Return Nothing
                Dim tl = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim ticks As Long = 0
                For i = tl - 1 To 0 Step -1 : ticks = (ticks << 8) Or data(i) : Next
                ticks *= CLng(Math.Pow(10, 7 - scale))
                Dim days = data(tl) Or (CInt(data(tl + 1)) << 8) Or (CInt(data(tl + 2)) << 16)
                Return New Date(1, 1, 1).AddDays(days).AddTicks(ticks).ToString(SqlFunctions.DateFormat, Globalization.CultureInfo.InvariantCulture)
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD
                Dim maxLen = BitConverter.ToUInt16(m, p) : p += 2
                Dim isChar = (t <> &HA5 AndAlso t <> &HAD)
                If isChar Then p += 5
                If maxLen = &HFFFF Then
                    Dim total = BitConverter.ToUInt64(m, p) : p += 8
                    If total = &HFFFFFFFFFFFFFFFFUL Then Return DBNull.Value
                    Dim ms As New MemoryStream()
                    Do
                        Dim cl = BitConverter.ToInt32(m, p) : p += 4
                        If cl = 0 Then Exit Do
                        ms.Write(m, p, cl) : p += cl
                    Loop
                    data = ms.ToArray()
                Else
                    Dim l = BitConverter.ToUInt16(m, p) : p += 2
                    If l = &HFFFF Then Return DBNull.Value
                    data = m.Skip(p).Take(l).ToArray() : p += l
                End If
                If Not isChar Then Return data
                Return If(t = &HE7 OrElse t = &HEF, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))
            Case &H63, &H23, &H22
                p += 4
                If t <> &H22 Then p += 5
                Dim l = BitConverter.ToInt32(m, p) : p += 4
                If l < 0 Then Return DBNull.Value
                data = m.Skip(p).Take(l).ToArray() : p += l
                If t = &H22 Then Return data
                Return If(t = &H63, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))
        End Select
        Throw New NotSupportedException("type 0x" & t.ToString("X2"))
    End Function

    Private Shared Function Decode(t As Byte, scale As Integer, d As Byte()) As Object
        Select Case t
            Case &H30, &H32, &H34, &H38, &H7F, &H26, &H68
                Dim l As Long = 0
                Select Case d.Length
                    Case 1 : l = d(0)
                    Case 2 : l = BitConverter.ToInt16(d, 0)
                    Case 4 : l = BitConverter.ToInt32(d, 0)
                    Case Else : l = BitConverter.ToInt64(d, 0)
                End Select
                Return l
            Case &H3B, &H3E, &H6D
                Return If(d.Length = 4, CDbl(BitConverter.ToSingle(d, 0)), BitConverter.ToDouble(d, 0))
            Case &H3C, &H7A, &H6E
                Dim v As Long = If(d.Length = 4, BitConverter.ToInt32(d, 0), (CLng(BitConverter.ToInt32(d, 0)) << 32) Or BitConverter.ToUInt32(d, 4))
                Return CDbl(v / 10000D)
            Case &H3D, &H3A, &H6F
                If d.Length = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, 0)).AddMinutes(BitConverter.ToUInt16(d, 2)).ToString(SqlFunctions.DateFormat, Globalization.CultureInfo.InvariantCulture)
                Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(d, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(d, 4) / 0.3)).ToString(SqlFunctions.DateFormat, Globalization.CultureInfo.InvariantCulture)
            Case &H6A, &H6C
                Dim mag = New Decimal(BitConverter.ToInt32(d, 1), If(d.Length > 5, BitConverter.ToInt32(d, 5), 0), If(d.Length > 9, BitConverter.ToInt32(d, 9), 0), d(0) = 0, CByte(scale))
                Return CDbl(mag)
            Case &H24
                Return New Guid(d).ToString().ToUpperInvariant()
        End Select
        Return DBNull.Value
    End Function

    ' ------------------------------------------------------------ statements

    Private Sub Exec(s As Stmt)
        Select Case s.Kind
            Case "BLOCK"
                For Each b In s.Body : Exec(b) : Next
            Case "IF"
                Dim c = Scalar("SELECT CASE WHEN " & RW.Rewrite(s.Cond) & " THEN 1 ELSE 0 END")
                If ColumnInfo.ToLong(c) <> 0 Then
                    Exec(s.ThenS)
                ElseIf s.ElseS IsNot Nothing Then
                    Exec(s.ElseS)
                End If
            Case Else
                ExecSimple(s.Toks)
        End Select
    End Sub

    Private Shared Function Words(t As List(Of Tok), i As Integer) As String
        Return If(i < t.Count, t(i).U, "")
    End Function

    Private Sub ExecSimple(t As List(Of Tok))
        If t.Count = 0 Then Return
        ' A query in parentheses, (SELECT …), runs as SQL Server runs it: as the query inside.
        If t.Count > 2 AndAlso t(0).P("(") AndAlso t(1).Is_("SELECT") AndAlso t.Last().P(")") Then t = t.GetRange(1, t.Count - 2)
        Dim kw = t(0).U
        If kw.StartsWith("SP_") OrElse kw.StartsWith("XP_") Then kw = "EXEC" : t = New List(Of Tok)({New Tok(TokKind.Word, "EXEC")}.Concat(t))
        Select Case kw
            Case "SELECT"
                If t.Count > 2 AndAlso t(1).Kind = TokKind.Word AndAlso t(1).Text.StartsWith("@") AndAlso Not t(1).Text.StartsWith("@@") AndAlso t(2).P("=") Then
                    SelectAssign(t)
                Else
                    SendQuery(RW.Rewrite(t, True))
                End If
            Case "INSERT", "UPDATE", "DELETE"
                Dim n = Run(Dml(t))
                LastRowCount = n
                Done(If(NoCount, 0, TdsWriter.DONE_COUNT), If(kw = "INSERT", &HC3, If(kw = "DELETE", &HC4, &HC5)), n)
            Case "CREATE" : Create(t) : Done(0, &HC6, 0)
            Case "DROP" : Drop(t) : Done(0, &HC7, 0)
            Case "ALTER" : Alter(t) : Done(0, &HC8, 0)
            Case "DECLARE" : DeclareVars(t)
            ' Other SET options, such as ANSI_NULLS or DATEFORMAT, fall through both branches and
            ' are ignored, unlike SQL Server, which applies them to the session.
            Case "SET"
                If t.Count > 2 AndAlso t(1).Text.StartsWith("@") AndAlso t(2).P("=") Then
                    Vars(t(1).Text.ToLowerInvariant()) = Scalar("SELECT " & RW.Rewrite(t.GetRange(3, t.Count - 3)))
                ElseIf t.Count > 2 AndAlso t(1).Is_("NOCOUNT") Then
                    NoCount = t(2).Is_("ON")
                End If
            Case "USE"
                Dim old = CurrentDb
                OpenDb(t(1).Text)
                W.EnvChange(1, CurrentDb, old)
                W.Info(5701, $"Changed database context to '{CurrentDb}'.")
            Case "EXEC", "EXECUTE" : ExecProc(t) : Done(0, &HE0, 0)
            Case "BACKUP"
                Dim disk = t.FirstOrDefault(Function(x) x.Kind = TokKind.Str)
                Server.Backup(t(2).Text, If(disk Is Nothing, "", disk.Text))
                W.Info(3014, $"BACKUP DATABASE successfully processed.")
                Done(0, 0, 0)
            Case "RESTORE"
                If Words(t, 1) <> "DATABASE" Then Throw New SqlError(3013, "RESTORE is terminating abnormally: only RESTORE DATABASE is supported.")
                Dim disk = t.FirstOrDefault(Function(x) x.Kind = TokKind.Str)
                Dim name = t(2).Text
                If OpenedOn(name) Then OpenDb("master")
                Server.Restore(name, If(disk Is Nothing, "", disk.Text), t.Any(Function(x) x.Is_("REPLACE")))
                W.Info(3014, $"RESTORE DATABASE successfully processed.")
                Done(0, 0, 0)
            Case "TRUNCATE"
                ' This runs as a plain DELETE, so SQLite's AUTOINCREMENT counter for the table is
                ' not reset, unlike TRUNCATE TABLE in SQL Server, which reseeds the IDENTITY
                ' column.
                Run("DELETE FROM " & RW.Rewrite(t.GetRange(2, t.Count - 2)))
                Done(0, 0, 0)
            Case "PRINT"
                W.Info(0, CStr(Scalar("SELECT " & RW.Rewrite(t.GetRange(1, t.Count - 1)))))
            Case "DBCC"
                ' Only CHECKDB does any work, and every other DBCC command gets just a DONE, while
                ' SQL Server carries each one out.
                If Words(t, 1) = "CHECKDB" Then CheckDb(t)
                Done(0, 0, 0)
            ' Transaction statements in batch text begin, commit or roll back nothing here; only
            ' the transaction manager requests handled by Transaction do that. GRANT, DENY and
            ' REVOKE change no permissions, and RETURN does not stop the batch, so the statements
            ' after it still run, unlike in SQL Server.
            Case "BEGIN", "COMMIT", "ROLLBACK", "SAVE", "GO", "RETURN", "GRANT", "DENY", "REVOKE", "CHECKPOINT"
                Done(0, 0, 0)
            Case Else
                Throw New SqlError(102, $"Incorrect syntax near '{t(0).Text}'.", 15)
        End Select
    End Sub

    ''' <summary>DBCC CHECKDB [(name | @var [, REPAIR_…])]: SQLite's integrity check of the database's file,
    ''' after a REINDEX when a repair is asked for; each problem is an error, then the summary.</summary>
    Private Sub CheckDb(t As List(Of Tok))
        Dim name = CurrentDb
        If t.Count > 3 AndAlso t(2).P("(") Then name = If(t(3).Text.StartsWith("@"), CStr(Vars(t(3).Text)), t(3).Name)
        Dim db = Server.Find(name)
        If db Is Nothing Then Throw New SqlError(2520, $"Could not find database '{name}'. The database either does not exist, or was dropped before a statement tried to use it.")
        Dim problems As New List(Of String)
        Try
            Using c = Server.Open(db.Item2), cmd = c.CreateCommand()
                SqlFunctions.Register(c)
                If t.Any(Function(x) x.U.StartsWith("REPAIR_")) Then cmd.CommandText = "REINDEX" : cmd.ExecuteNonQuery()
                cmd.CommandText = "PRAGMA integrity_check"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        If r.GetString(0) <> "ok" Then problems.Add(r.GetString(0))
                    End While
                End Using
            End Using
        Catch ex As SqliteException
            problems.Add(ex.Message)
        End Try
        For Each p In problems
            W.Info(8939, $"Table error: database '{db.Item1}': {p}", True, 16)
        Next
        W.Info(8989, $"CHECKDB found 0 allocation errors and {problems.Count} consistency errors in database '{db.Item1}'.", problems.Count > 0, If(problems.Count > 0, 16, 0))
        W.Info(2528, "DBCC execution completed. If DBCC printed error messages, contact your system administrator.")
    End Sub

    Private Function OpenedOn(name As String) As Boolean
        Return CurrentDb.Equals(name, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>Sends one result set: COLMETADATA with the declared T-SQL types, the rows, DONE with the count.</summary>
    Private Sub SendQuery(sqlText As String)
        Dim decl As New List(Of String)
        DoAttach()
        Dim st As SQLitePCL.sqlite3_stmt = Nothing
        If SQLitePCL.raw.sqlite3_prepare_v2(Conn.Handle, sqlText, st) = 0 AndAlso st IsNot Nothing Then
            For i = 0 To SQLitePCL.raw.sqlite3_column_count(st) - 1
                decl.Add(SQLitePCL.raw.sqlite3_column_decltype(st, i).utf8_to_string())
            Next
            st.Dispose()
        End If
        Using c = Cmd(sqlText), r = c.ExecuteReader()
            Dim n = r.FieldCount
            Dim rows As New List(Of Object())
            While r.Read()
                Dim v(n - 1) As Object
                r.GetValues(v)
                rows.Add(v)
            End While
            If n = 0 Then Done(TdsWriter.DONE_COUNT, &HC1, 0) : Return
            Dim cols As New List(Of ColumnInfo)
            For i = 0 To n - 1
                Dim ci As New ColumnInfo With {.Name = r.GetName(i)}
                If ci.Name.StartsWith(Rewriter.NoName) Then ci.Name = ""
                Dim scale = 0
                Dim tt = ColumnInfo.FromDeclared(If(i < decl.Count, decl(i), Nothing), scale)
                ci.Type = If(tt.HasValue, tt.Value, Infer(rows, i))
                ci.Scale = scale
                cols.Add(ci)
            Next
            W.B(&H81) : W.U16(n)
            For Each ci In cols : ci.WriteMeta(W) : Next
            For Each row In rows
                W.B(&HD1)
                For i = 0 To n - 1 : cols(i).WriteValue(W, row(i)) : Next
            Next
            LastRowCount = rows.Count
            Done(TdsWriter.DONE_COUNT, &HC1, rows.Count)
        End Using
    End Sub

    Private Shared ReadOnly IsoDate As New Text.RegularExpressions.Regex("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}$")

    ''' <summary>The type of an expression column, from its values.</summary>
    Private Shared Function Infer(rows As List(Of Object()), i As Integer) As TdsType
        Dim hasText = False, hasReal = False, hasBlob = False, big = False, allDates = True, any = False
        For Each r In rows
            Dim v = r(i)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
            any = True
            If TypeOf v Is String Then
                hasText = True
                If Not IsoDate.IsMatch(CStr(v)) Then allDates = False
            ElseIf TypeOf v Is Double Then
                hasReal = True
                If Math.Abs(CDbl(v)) > 900000000000000.0 Then big = True
            ElseIf TypeOf v Is Byte() Then
                hasBlob = True
            ElseIf TypeOf v Is Long AndAlso (CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue) Then
                big = True
            End If
        Next
        If hasText Then Return If(allDates AndAlso any AndAlso Not hasReal, TdsType.DateTime, TdsType.NVarChar)
        If hasBlob Then Return TdsType.VarBinary
        If hasReal Then Return If(big, TdsType.Float, TdsType.Money)
        Return If(big, TdsType.Int8, TdsType.Int4)
    End Function

    Private Sub SelectAssign(t As List(Of Tok))
        ' SELECT @a = expr, @b = expr FROM ...: the last row's values go into the variables
        Dim names As New List(Of String)
        Dim body As New List(Of Tok) From {t(0)}
        Dim items = Rewriter.SplitCommas(t.GetRange(1, t.Count - 1))
        Dim tail As New List(Of Tok)
        For k = 0 To items.Count - 1
            Dim it = items(k)
            If k = items.Count - 1 Then
                Dim f = it.FindIndex(Function(x) x.Is_("FROM", "WHERE", "ORDER", "GROUP"))
                If f >= 0 Then tail = it.GetRange(f, it.Count - f) : it = it.GetRange(0, f)
            End If
            names.Add(it(0).Text.ToLowerInvariant())
            If k > 0 Then body.Add(New Tok(TokKind.Punct, ","))
            body.AddRange(it.Skip(2))
        Next
        body.AddRange(tail)
        Using c = Cmd(RW.Rewrite(body)), r = c.ExecuteReader()
            While r.Read()
                For k = 0 To names.Count - 1 : Vars(names(k)) = r.GetValue(k) : Next
            End While
        End Using
        Done(0, &HC1, 0)
    End Sub

    Private Sub DeclareVars(t As List(Of Tok))
        For Each it In Rewriter.SplitCommas(t.GetRange(1, t.Count - 1))
            If it.Count = 0 Then Continue For
            Dim nm = it(0).Text.ToLowerInvariant()
            Dim eq = it.FindIndex(Function(x) x.P("="))
            Vars(nm) = If(eq > 0, Scalar("SELECT " & RW.Rewrite(it.GetRange(eq + 1, it.Count - eq - 1))), DBNull.Value)
        Next
    End Sub

    ''' <summary>INSERT/UPDATE/DELETE; DELETE t FROM t JOIN … becomes DELETE … WHERE rowid IN (SELECT …).</summary>
    Private Function Dml(t As List(Of Tok)) As String
        If t(0).Is_("INSERT") AndAlso t.Count > 1 AndAlso Not t(1).Is_("INTO") Then
            t = New List(Of Tok)(t) : t.Insert(1, New Tok(TokKind.Word, "INTO"))
        End If
        Dim ni = If(t.Count > 4 AndAlso t(2).Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso t(3).P("."), 4, 2)
        If t(0).Is_("INSERT") AndAlso t.Count > ni + 1 AndAlso t(ni + 1).Is_("VALUES", "SELECT") AndAlso Not t(ni).Text.StartsWith("#") Then
            ' no column list: T-SQL leaves out the IDENTITY column
            Vars("@__t") = t(ni).Text
            Dim cols As New List(Of String), identity = False
            Using c = Cmd("SELECT p.name, p.pk, m.sql LIKE '%AUTOINCREMENT%' FROM main.sqlite_master m JOIN pragma_table_info(m.name, 'main') p WHERE m.type = 'table' AND m.name = @__t COLLATE NOCASE"), r = c.ExecuteReader()
                While r.Read()
                    If r.GetInt64(1) = 1 AndAlso r.GetInt64(2) = 1 Then identity = True Else cols.Add("[" & r.GetString(0) & "]")
                End While
            End Using
            Vars.Remove("@__t")
            If identity Then
                t = New List(Of Tok)(t)
                t.InsertRange(ni + 1, Sql.Tokenize("(" & String.Join(",", cols) & ")"))
            End If
        End If
        If t(0).Is_("DELETE") Then
            Dim k = If(t.Count > 1 AndAlso t(1).Is_("FROM"), 2, 1)
            Dim d = 0, second = -1
            For j = k + 1 To t.Count - 1
                If t(j).P("(") Then d += 1
                If t(j).P(")") Then d -= 1
                If d = 0 AndAlso t(j).Is_("FROM") Then second = j : Exit For
            Next
            If second > 0 Then
                Dim target = RW.PassA(t.GetRange(k, second - k))
                Dim alias_ = target.Last().Text
                Dim rest = t.GetRange(second, t.Count - second)
                Dim restA = RW.PassA(rest)
                Dim table = alias_
                For j = 1 To restA.Count - 1
                    If restA(j).IsIdent AndAlso restA(j).Text.Equals(alias_, StringComparison.OrdinalIgnoreCase) Then
                        If restA(j - 1).Is_("FROM", "JOIN") Then Exit For ' the target is named by its table, not an alias
                        Dim pj = If(restA(j - 1).Is_("AS"), j - 2, j - 1)
                        If pj > 0 AndAlso restA(pj).IsIdent AndAlso Not restA(pj).Is_("FROM", "JOIN", "ON") Then table = restA(pj).Text : Exit For
                    End If
                Next
                Dim sel = New List(Of Tok) From {New Tok(TokKind.Word, "SELECT"), New Tok(TokKind.Quoted, alias_), New Tok(TokKind.Punct, "."), New Tok(TokKind.Word, "rowid")}
                sel.AddRange(rest)
                Return $"DELETE FROM [{table}] WHERE rowid IN ({RW.Rewrite(sel)})"
            End If
            If k = 1 Then t = New List(Of Tok)(t) : t.Insert(1, New Tok(TokKind.Word, "FROM")) ' DELETE t WHERE …
        End If
        Return RW.Rewrite(t)
    End Function

    ' ------------------------------------------------------------ procedures

    Private Function ArgValue(a As List(Of Tok)) As Object
        Dim eq = a.FindIndex(Function(x) x.P("="))
        Dim v = If(eq >= 0, a.GetRange(eq + 1, a.Count - eq - 1), a)
        If v.Count = 0 Then Return Nothing
        If v(0).Kind = TokKind.Str OrElse v(0).Kind = TokKind.Quoted Then Return v(0).Text
        If v(0).Text.StartsWith("@") AndAlso Vars.ContainsKey(v(0).Text) Then Return Vars(v(0).Text)
        Return Scalar("SELECT " & RW.Rewrite(v))
    End Function

    Private Sub ExecProc(t As List(Of Tok))
        Dim k = 1
        ' The @ret variable is skipped and never set, unlike SQL Server, which stores the
        ' procedure's return code in it.
        If k + 1 < t.Count AndAlso t(k + 1).P("=") AndAlso t(k).Text.StartsWith("@") Then k += 2 ' EXEC @ret = proc
        Dim name = t(k).Text
        If k + 2 < t.Count AndAlso t(k + 1).P(".") Then k += 2 : name = t(k).Text
        If k + 2 < t.Count AndAlso t(k + 1).P(".") Then k += 2 : name = t(k).Text
        Dim args = If(k + 1 < t.Count, Rewriter.SplitCommas(t.GetRange(k + 1, t.Count - k - 1)), New List(Of List(Of Tok)))
        Dim named = Function(key As String, pos As Integer) As String
                        For Each a In args
                            If a.Count > 1 AndAlso a(0).Text.Equals(key, StringComparison.OrdinalIgnoreCase) AndAlso a(1).P("=") Then Return CStr(ArgValue(a))
                        Next
                        If pos < args.Count AndAlso args(pos).Count > 0 AndAlso Not (args(pos).Count > 1 AndAlso args(pos)(1).P("=")) Then Return CStr(ArgValue(args(pos)))
                        Return Nothing
                    End Function
        Select Case name.ToLowerInvariant()
            Case "sp_attach_db"
                Server.Attach(named("@dbname", 0), named("@filename1", 1))
            Case "sp_detach_db"
                Dim db = named("@dbname", 0)
                If OpenedOn(db) Then OpenDb("master")
                Server.Detach(db)
            Case "sp_executesql"
                Dim saved As New Dictionary(Of String, Object)(Vars)
                For Each a In args.Skip(2)
                    If a.Count > 1 AndAlso a(1).P("=") Then Vars(a(0).Text.ToLowerInvariant()) = ArgValue(a)
                Next
                Dim inner = named("@stmt", 0)
                For Each s In Sql.Parse(Sql.Tokenize(inner)) : Exec(s) : Next
                Vars.Clear()
                For Each kv In saved : Vars(kv.Key) = kv.Value : Next
            Case "xp_instance_regwrite", "xp_regwrite", "sp_dboption", "sp_configure", "sp_addlogin", "sp_grantdbaccess", "sp_changedbowner", "sp_defaultdb", "sp_password"
                ' settings of the real server: nothing to keep here
            Case Else
                Throw New SqlError(2812, $"Could not find stored procedure '{name}'.")
        End Select
    End Sub

    ' ------------------------------------------------------------ DDL

    Private Shared ReadOnly TextTypes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname"}

    Private Sub Create(t0 As List(Of Tok))
        Dim k = 1
        While k < t0.Count AndAlso t0(k).Is_("UNIQUE", "CLUSTERED", "NONCLUSTERED") : k += 1 : End While
        Select Case Words(t0, k)
            Case "DATABASE"
                Dim fn = t0.FindIndex(Function(x) x.Is_("FILENAME"))
                Dim file As String = Nothing
                If fn > 0 AndAlso fn + 2 < t0.Count AndAlso t0(fn + 2).Kind = TokKind.Str Then file = t0(fn + 2).Text
                Server.Create(t0(2).Text, file)
            Case "TABLE" : Run(CreateTable(RW.PassA(t0)))
            Case "VIEW"
                Dim t = RW.PassA(t0)
                Dim a = t.FindIndex(Function(x) x.Is_("AS"))
                Dim head = t.GetRange(0, a).Where(Function(x) Not x.Is_("WITH", "SCHEMABINDING", "ENCRYPTION", "VIEW_METADATA")).ToList()
                Run(Sql.Emit(head) & " AS " & RW.Rewrite(t.GetRange(a + 1, t.Count - a - 1)))
            Case "INDEX"
                Dim t = RW.PassA(t0)
                Dim onI = t.FindIndex(Function(x) x.Is_("ON"))
                Dim e = Sql.Match(t, onI + 2)
                Dim idx = t(k + 1).Text, tbl = t(onI + 1).Text
                If ColumnCount("SELECT count(*) FROM main.sqlite_master WHERE type = 'index' AND name = '" & idx.Replace("'", "''") & "'") > 0 Then idx &= "_" & tbl
                Dim cols = Sql.Emit(t.GetRange(onI + 2, e - onI - 1))
                Run($"CREATE {If(t0.Take(k).Any(Function(x) x.Is_("UNIQUE")), "UNIQUE ", "")}INDEX [{idx}] ON [{tbl}] {cols}")
            Case "FUNCTION"
                CreateFunction(t0)
            ' Nothing is stored, so a later EXEC of such a procedure fails with error 2812, and a
            ' trigger never fires, unlike SQL Server.
            Case "PROCEDURE", "PROC", "TRIGGER"
                ' not run by the program; accepted
            Case Else
                Throw New SqlError(102, $"Incorrect syntax near '{Words(t0, k)}'.", 15)
        End Select
    End Sub

    Private Function ColumnCount(sqlText As String) As Long
        Return ColumnInfo.ToLong(Scalar(sqlText))
    End Function

    Private Sub CreateFunction(t As List(Of Tok))
        Dim name = t(2).Text
        Dim k = 3
        If k + 1 < t.Count AndAlso t(k).P(".") Then name = t(k + 1).Text : k += 2
        Dim ps As New List(Of String)
        If k < t.Count AndAlso t(k).P("(") Then
            Dim e = Sql.Match(t, k)
            For Each p In Rewriter.SplitCommas(t.GetRange(k + 1, e - k - 1))
                If p.Count > 0 Then ps.Add(p(0).Text.ToLowerInvariant())
            Next
            k = e + 1
        End If
        Dim r = t.FindIndex(k, Function(x) x.Is_("RETURN"))
        ' Scalar and multi-statement functions are passed over with no error and are not stored,
        ' unlike SQL Server, which creates them.
        If Not (k + 1 < t.Count AndAlso t(k).Is_("RETURNS") AndAlso t(k + 1).Is_("TABLE")) OrElse r < 0 Then Return ' only inline table-valued functions
        Dim body = t.GetRange(r + 1, t.Count - r - 1)
        If body.Count > 1 AndAlso body(0).P("(") AndAlso Sql.Match(body, 0) = body.Count - 1 Then body = body.GetRange(1, body.Count - 2)
        Run("CREATE TABLE IF NOT EXISTS __functions (name TEXT PRIMARY KEY COLLATE NOCASE, params TEXT, body TEXT)")
        Vars("@__n") = name : Vars("@__p") = String.Join(",", ps) : Vars("@__b") = Sql.Emit(body)
        Run("INSERT OR REPLACE INTO __functions (name, params, body) VALUES (@__n, @__p, @__b)")
        Vars.Remove("@__n") : Vars.Remove("@__p") : Vars.Remove("@__b")
        LoadFunctions()
    End Sub

    Private Function CreateTable(t As List(Of Tok)) As String
        Dim p = t.FindIndex(Function(x) x.P("("))
        Dim nameToks = t.GetRange(2, p - 2)
        Dim temp = nameToks.Last().Text.StartsWith("#")
        Dim e = Sql.Match(t, p)
        Dim defs = Rewriter.SplitCommas(t.GetRange(p + 1, e - p - 1))
        Dim identity As String = Nothing
        For Each d In defs
            If d.Count > 0 AndAlso d.Any(Function(x) x.Is_("IDENTITY")) Then identity = d(0).Text
        Next
        Dim out As New List(Of String)
        For Each d In defs
            If d.Count = 0 Then Continue For
            If d(0).Is_("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX") Then
                Dim c = Clean(d)
                Dim pk = c.FindIndex(Function(x) x.Is_("PRIMARY"))
                If identity IsNot Nothing AndAlso pk >= 0 Then
                    Dim cols = c.Skip(pk).Where(Function(x) x.IsIdent AndAlso Not x.Is_("PRIMARY", "KEY", "ASC", "DESC")).ToList()
                    If cols.Count = 1 AndAlso cols(0).Text.Equals(identity, StringComparison.OrdinalIgnoreCase) Then Continue For
                    c(pk) = New Tok(TokKind.Word, "UNIQUE") : c.RemoveAt(pk + 1)
                End If
                If c(0).Is_("CONSTRAINT") AndAlso c.Count > 2 AndAlso c(2).Is_("DEFAULT") Then Continue For
                out.Add(Sql.Emit(c))
            Else
                out.Add(ColumnDef(d, False))
            End If
        Next
        Return $"CREATE {If(temp, "TEMP ", "")}TABLE {Sql.Emit(nameToks)} ({String.Join(", ", out)})"
    End Function

    ''' <summary>Drops what SQLite has no use for: CLUSTERED, WITH (…), ON [PRIMARY], NOT FOR REPLICATION.</summary>
    Private Shared Function Clean(d As List(Of Tok)) As List(Of Tok)
        Dim c As New List(Of Tok)
        Dim i = 0
        While i < d.Count
            If d(i).Is_("CLUSTERED", "NONCLUSTERED", "ROWGUIDCOL") Then
                i += 1
            ElseIf d(i).Is_("WITH") AndAlso i + 1 < d.Count AndAlso d(i + 1).P("(") Then
                i = Sql.Match(d, i + 1) + 1
            ElseIf d(i).Is_("WITH") AndAlso i + 1 < d.Count AndAlso d(i + 1).Is_("FILLFACTOR", "NOCHECK", "CHECK") Then
                i += If(d(i + 1).Is_("FILLFACTOR"), 4, 2)
            ElseIf d(i).Is_("ON") AndAlso i + 1 < d.Count AndAlso d(i + 1).Text.Equals("PRIMARY", StringComparison.OrdinalIgnoreCase) AndAlso d(i + 1).Kind = TokKind.Quoted Then
                i += 2
            ElseIf d(i).Is_("NOT") AndAlso i + 2 < d.Count AndAlso d(i + 1).Is_("FOR") Then
                i += 3
            Else
                c.Add(d(i)) : i += 1
            End If
        End While
        Return c
    End Function

    ''' <summary>A column definition: T-SQL type kept as declared (the side catalog), IDENTITY as the rowid, text CI.</summary>
    Private Function ColumnDef(d0 As List(Of Tok), forAdd As Boolean) As String
        Dim d = Clean(d0)
        Dim name = Sql.EmitTok(d(0))
        Dim k = 1
        Dim typ = ""
        If k < d.Count AndAlso d(k).IsIdent AndAlso Not d(k).Is_("NOT", "NULL", "DEFAULT", "CONSTRAINT", "PRIMARY", "UNIQUE", "IDENTITY", "COLLATE") Then
            typ = d(k).Text.ToLowerInvariant() : k += 1
            If k < d.Count AndAlso d(k).P("(") Then
                Dim e = Sql.Match(d, k)
                Dim args = String.Concat(d.Skip(k + 1).Take(e - k - 1).Select(Function(x) x.Text))
                If Not args.Equals("max", StringComparison.OrdinalIgnoreCase) Then typ &= "(" & args & ")"
                k = e + 1
            End If
        End If
        Dim rest = d.Skip(k).ToList()
        Dim idn = rest.FindIndex(Function(x) x.Is_("IDENTITY"))
        If idn >= 0 Then
            ' The IDENTITY seed and increment are dropped, so values come from SQLite's
            ' AUTOINCREMENT, starting at 1 and counting by 1, unlike SQL Server, which follows the
            ' seed and increment given.
            If idn + 1 < rest.Count AndAlso rest(idn + 1).P("(") Then rest.RemoveRange(idn, Sql.Match(rest, idn + 1) - idn + 1) Else rest.RemoveAt(idn)
            Dim keep = rest.Where(Function(x) Not x.Is_("NOT", "NULL", "PRIMARY", "KEY")).ToList()
            Return $"{name} INTEGER PRIMARY KEY AUTOINCREMENT {Sql.Emit(keep)}".TrimEnd()
        End If
        If forAdd Then
            Dim pk = rest.FindIndex(Function(x) x.Is_("PRIMARY"))
            If pk >= 0 Then rest.RemoveRange(pk, Math.Min(2, rest.Count - pk))
            rest.RemoveAll(Function(x) x.Is_("UNIQUE"))
        End If
        Dim baseType = If(typ.Contains("("), typ.Substring(0, typ.IndexOf("(")), typ)
        Dim coll = If(TextTypes.Contains(baseType) AndAlso Not rest.Any(Function(x) x.Is_("COLLATE")), " COLLATE PLCI", "")
        Return ($"{name} {typ}{coll} {Sql.Emit(rest)}").Replace("( tsql_getdate ( ) )", "CURRENT_TIMESTAMP").TrimEnd()
    End Function

    Private Sub Alter(t0 As List(Of Tok))
        If Not t0(1).Is_("TABLE") Then
            If t0(1).Is_("VIEW") Then
                Dim t = RW.PassA(t0)
                Run($"DROP VIEW IF EXISTS {Sql.EmitTok(t(2))}")
                t0 = New List(Of Tok)(t0) : t0(0) = New Tok(TokKind.Word, "CREATE")
                Create(t0)
            End If
            Return ' ALTER DATABASE … SET …: nothing to keep
        End If
        Dim tt = RW.PassA(t0)
        Dim tbl = tt(2).Text
        Dim k = 3
        While k + 1 < tt.Count AndAlso tt(k).P(".") : tbl = tt(k + 1).Text : k += 2 : End While
        If k < tt.Count AndAlso tt(k).Is_("WITH") Then k += 2
        Dim verb = Words(tt, k)
        Select Case verb
            Case "ADD"
                For Each it In Rewriter.SplitCommas(tt.GetRange(k + 1, tt.Count - k - 1))
                    If it.Count = 0 Then Continue For
                    If it(0).Is_("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "DEFAULT") Then
                        If it.Any(Function(x) x.Is_("DEFAULT")) Then AddDefault(tbl, it) : Continue For
                        ' Only a named UNIQUE constraint becomes an index. A PRIMARY KEY, FOREIGN
                        ' KEY, CHECK or unnamed UNIQUE constraint added this way is skipped and
                        ' never enforced, unlike SQL Server.
                        Dim u = it.FindIndex(Function(x) x.Is_("UNIQUE"))
                        If u >= 0 AndAlso it(0).Is_("CONSTRAINT") Then
                            Dim p = it.FindIndex(Function(x) x.P("("))
                            Run($"CREATE UNIQUE INDEX IF NOT EXISTS [{it(1).Text}] ON [{tbl}] {Sql.Emit(it.GetRange(p, Sql.Match(it, p) - p + 1))}")
                        End If
                        Continue For
                    End If
                    Dim def = ColumnDef(it, True)
                    Try
                        Run($"ALTER TABLE [{tbl}] ADD COLUMN {def}")
                    Catch ex As SqliteException When ex.Message.Contains("NOT NULL")
                        ' SQLite refuses a NOT NULL column with no default, so the column is added
                        ' without NOT NULL and accepts nulls, unlike SQL Server, which enforces
                        ' it.
                        Run($"ALTER TABLE [{tbl}] ADD COLUMN {def.Replace(" NOT NULL", " ")}")
                    Catch ex As SqliteException When ex.Message.Contains("non-constant default")
                        Dim dp = def.IndexOf(" DEFAULT ", StringComparison.OrdinalIgnoreCase)
                        ' A default that is not constant, such as GETDATE(), is dropped entirely,
                        ' so new rows get NULL where SQL Server would apply the default.
                        Run($"ALTER TABLE [{tbl}] ADD COLUMN {def.Substring(0, dp)}")
                    End Try
                Next
            Case "ALTER"
                AlterColumn(tbl, tt.GetRange(k + 2, tt.Count - k - 2))
            Case "DROP"
                If Words(tt, k + 1) = "COLUMN" Then
                    For Each it In Rewriter.SplitCommas(tt.GetRange(k + 2, tt.Count - k - 2))
                        Run($"ALTER TABLE [{tbl}] DROP COLUMN {Sql.Emit(it)}")
                    Next
                ElseIf Words(tt, k + 1) = "CONSTRAINT" Then
                    ' Only an index of that name is dropped. A DEFAULT or CHECK constraint added
                    ' earlier stays in the column definition, unlike SQL Server, which removes it.
                    Run($"DROP INDEX IF EXISTS [{tt(k + 2).Text}]")
                End If
        End Select
    End Sub

    ''' <summary>ALTER COLUMN: SQLite keeps values as they are; the declared type in the table's schema text changes.</summary>
    Private Sub AlterColumn(tbl As String, def As List(Of Tok))
        EditColumn(tbl, def(0).Text, Function(d)
                                          Dim keep = d.SkipWhile(Function(x) Not x.Is_("DEFAULT", "CONSTRAINT", "PRIMARY", "UNIQUE", "CHECK", "REFERENCES")).ToList()
                                          Return ColumnDef(def.Where(Function(x) Not x.Is_("NULL", "NOT")).ToList(), False) & " " & Sql.Emit(keep)
                                      End Function)
    End Sub

    ''' <summary>ADD CONSTRAINT … DEFAULT (v) FOR col: the default goes into the column's definition.</summary>
    Private Sub AddDefault(tbl As String, it As List(Of Tok))
        Dim dI = it.FindIndex(Function(x) x.Is_("DEFAULT"))
        Dim fI = it.FindIndex(Function(x) x.Is_("FOR"))
        If dI < 0 OrElse fI < dI OrElse fI + 1 >= it.Count Then Return
        Dim value = Sql.Emit(it.GetRange(dI + 1, fI - dI - 1))
        EditColumn(tbl, it(fI + 1).Text, Function(d)
                                              If d.Any(Function(k) k.Is_("DEFAULT")) Then Return Nothing
                                              Return Sql.Emit(d) & " DEFAULT " & value
                                          End Function)
    End Sub

    ''' <summary>Rewrites one column's definition in the table's schema text (writable_schema); Nothing leaves it.</summary>
    Private Sub EditColumn(tbl As String, col As String, change As Func(Of List(Of Tok), String))
        Vars("@__t") = tbl
        Dim sqlText = Scalar("SELECT sql FROM main.sqlite_master WHERE type = 'table' AND name = @__t COLLATE NOCASE")
        Vars.Remove("@__t")
        If TypeOf sqlText Is DBNull Then Throw New SqlError(4902, $"Cannot find the object ""{tbl}"" because it does not exist or you do not have permissions.")
        Dim t = Sql.Tokenize(CStr(sqlText))
        Dim p = t.FindIndex(Function(x) x.P("("))
        Dim e = Sql.Match(t, p)
        Dim found = False, changed = False
        Dim out As New List(Of String)
        For Each d In Rewriter.SplitCommas(t.GetRange(p + 1, e - p - 1))
            If d.Count > 0 AndAlso d(0).IsIdent AndAlso d(0).Text.Equals(col, StringComparison.OrdinalIgnoreCase) AndAlso Not d.Any(Function(x) x.Is_("AUTOINCREMENT")) Then
                found = True
                Dim n = change(d)
                If n IsNot Nothing Then changed = True : out.Add(n) Else out.Add(Sql.Emit(d))
            Else
                out.Add(Sql.Emit(d))
            End If
        Next
        If Not found Then Throw New SqlError(4924, $"ALTER TABLE ALTER COLUMN failed because column '{col}' does not exist in table '{tbl}'.")
        If Not changed Then Return
        Dim newSql = Sql.Emit(t.GetRange(0, p)) & " (" & String.Join(", ", out) & ")"
        Dim ver = ColumnInfo.ToLong(Scalar("PRAGMA schema_version"))
        Run("PRAGMA writable_schema = ON")
        Vars("@__s") = newSql : Vars("@__t") = tbl
        Run("UPDATE sqlite_master SET sql = @__s WHERE type = 'table' AND name = @__t COLLATE NOCASE")
        Vars.Remove("@__s") : Vars.Remove("@__t")
        Run($"PRAGMA schema_version = {ver + 1}")
        Run("PRAGMA writable_schema = OFF")
        OpenDb(CurrentDb)
    End Sub

    Private Sub Drop(t0 As List(Of Tok))
        Dim what = Words(t0, 1)
        Dim k = 2
        Dim ifExists = Words(t0, 2) = "IF" AndAlso Words(t0, 3) = "EXISTS"
        If ifExists Then k = 4
        If what = "DATABASE" Then
            For Each it In Rewriter.SplitCommas(t0.GetRange(k, t0.Count - k))
                Dim n = it.Last().Text
                If OpenedOn(n) Then OpenDb("master")
                Server.Drop(n)
            Next
            Return
        End If
        Dim t = RW.PassA(t0)
        If ifExists Then k = 4 Else k = 2
        For Each it In Rewriter.SplitCommas(t.GetRange(k, t.Count - k))
            If it.Count = 0 Then Continue For
            Select Case what
                Case "TABLE", "VIEW"
                    Dim n = it.Last().Text
                    Dim sch = If(n.StartsWith("#"), "temp", If(it.Count >= 3, it(0).Text, "main"))
                    Dim exists = ColumnCount($"SELECT count(*) FROM [{sch}].sqlite_master WHERE type = '{what.ToLowerInvariant()}' AND name = '{n.Replace("'", "''")}' COLLATE NOCASE") > 0
                    If Not exists Then
                        If ifExists Then Continue For
                        Throw New SqlError(3701, $"Cannot drop the {what.ToLowerInvariant()} '{n}', because it does not exist or you do not have permission.", 11)
                    End If
                    Run($"DROP {what} [{sch}].[{n}]")
                Case "INDEX"
                    Dim idx As String, tbl As String
                    Dim onI = it.FindIndex(Function(x) x.Is_("ON"))
                    If onI > 0 Then idx = it(0).Text : tbl = it.Last().Text Else idx = it.Last().Text : tbl = it(0).Text
                    Dim have = ColumnCount($"SELECT count(*) FROM main.sqlite_master WHERE type = 'index' AND name IN ('{idx.Replace("'", "''")}', '{(idx & "_" & tbl).Replace("'", "''")}') COLLATE NOCASE")
                    If have = 0 Then
                        If ifExists Then Continue For
                        Throw New SqlError(3701, $"Cannot drop the index '{tbl}.{idx}', because it does not exist or you do not have permission.", 11)
                    End If
                    Run($"DROP INDEX IF EXISTS [{idx}]") : Run($"DROP INDEX IF EXISTS [{idx}_{tbl}]")
                Case "FUNCTION"
                    ' A function that is not known is passed over with no error, even without IF
                    ' EXISTS, unlike SQL Server, which raises error 3701.
                    If Functions.ContainsKey(it.Last().Text) Then
                        Vars("@__n") = it.Last().Text
                        Run("DELETE FROM __functions WHERE name = @__n")
                        Vars.Remove("@__n")
                        LoadFunctions()
                    End If
                ' Dropping one of these that does not exist raises no error either, where SQL
                ' Server reports 3701.
                Case Else
                    ' PROCEDURE, TRIGGER, STATISTICS: none are kept
            End Select
        Next
    End Sub
End Class
