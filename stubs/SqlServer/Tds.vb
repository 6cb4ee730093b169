' A stand-in for Microsoft SQL Server (not the real product): the TDS 7.4 wire format, as the
' managed SqlClient (CoreFX TdsParser, used by Mono's System.Data) speaks it.

''' <summary>Builds the token stream of one server reply and sends it in packets.</summary>
Public Class TdsWriter
    Public Buf As New MemoryStream()

    Public Sub B(v As Integer)
        Buf.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Buf.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Public Sub U32(v As UInteger)
        Buf.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Public Sub I64(v As Long)
        Buf.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Public Sub Bytes(d As Byte())
        Buf.Write(d, 0, d.Length)
    End Sub
    ''' <summary>B_VARCHAR: a byte of character count, then UCS-2.</summary>
    Public Sub BVarChar(s As String)
        If s Is Nothing Then s = ""
        If s.Length > 255 Then s = s.Substring(0, 255)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    ''' <summary>US_VARCHAR: a ushort of character count, then UCS-2.</summary>
    Public Sub UsVarChar(s As String)
        If s Is Nothing Then s = ""
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34} ' Latin1_General_CI_AS (code page 1252)

    Public Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        Dim body As New TdsWriter()
        body.B(type) : body.BVarChar(newValue) : body.BVarChar(oldValue)
        B(&HE3) : U16(CInt(body.Buf.Length)) : Bytes(body.Buf.ToArray())
    End Sub

    Public Sub EnvCollation()
        ' This stub always announces one collation with an empty old value, whatever the database.
        ' A real server sends the collation of the database in use.
        B(&HE3) : U16(1 + 1 + 5 + 1) : B(7) : B(5) : Bytes(Collation) : B(0)
    End Sub

    Public Sub LoginAck()
        Dim name = "Microsoft SQL Server"
        ' Every login gets the same TDS 7.4 acknowledgment with fixed server version bytes in this
        ' stub. A real SQL Server reports its own version and the TDS version it agreed on with
        ' the client.
        B(&HAD) : U16(1 + 4 + 1 + name.Length * 2 + 4)
        B(1) : B(&H74) : B(0) : B(0) : B(4)
        BVarChar(name)
        B(15) : B(0) : B(&H7) : B(&HD0)
    End Sub

    Public Sub Info(number As Integer, message As String, Optional isError As Boolean = False, Optional severity As Integer = 0)
        Dim body As New TdsWriter()
        body.I32(number) : body.B(1) : body.B(If(isError, If(severity = 0, 16, severity), 0))
        ' In this stub the server name is this machine's name, the procedure name is empty and the
        ' line number is always 1. SQL Server reports the failing procedure and the line of the
        ' batch.
        body.UsVarChar(message) : body.BVarChar(Environment.MachineName) : body.BVarChar("") : body.I32(1)
        B(If(isError, &HAA, &HAB)) : U16(CInt(body.Buf.Length)) : Bytes(body.Buf.ToArray())
    End Sub

    Public Const DONE_MORE As Integer = &H1, DONE_ERROR As Integer = &H2, DONE_COUNT As Integer = &H10, DONE_ATTN As Integer = &H20

    Public Sub Done(status As Integer, curCmd As Integer, count As Long)
        B(&HFD) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    ''' <summary>Sends the buffer as packets of type 4 (tabular result), at most packetSize bytes each.</summary>
    Public Sub Send(s As Stream, packetSize As Integer)
        Dim data = Buf.ToArray()
        Dim pos = 0, id = 1
        Dim room = packetSize - 8
        Do
            Dim n = Math.Min(room, data.Length - pos)
            Dim last = (pos + n >= data.Length)
            Dim h(7) As Byte
            ' Header bytes 4-5 stay zero in this stub, while SQL Server puts the session's SPID
            ' there.
            h(0) = 4 : h(1) = If(last, 1, 0)
            h(2) = CByte((n + 8) >> 8) : h(3) = CByte((n + 8) And &HFF)
            h(6) = CByte(id And &HFF)
            s.Write(h, 0, 8) : s.Write(data, pos, n)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        s.Flush()
        Buf.SetLength(0)
    End Sub
End Class

''' <summary>The TDS data types the stand-in sends, with their COLMETADATA and value encodings.</summary>
Public Enum TdsType
    Int1
    Int2
    Int4
    Int8
    Bit
    Money
    Dec
    Float
    DateTime
    NVarChar
    VarBinary
End Enum

Public Class ColumnInfo
    Public Name As String
    Public Type As TdsType
    Public Scale As Integer

    Public Sub WriteMeta(w As TdsWriter)
        ' Every column is flagged nullable here, whatever its declaration. SQL Server clears that
        ' flag for NOT NULL columns.
        w.U32(0) : w.U16(&H9) ' nullable, updateable unknown
        Select Case Type
            Case TdsType.Int1 : w.B(&H26) : w.B(1)
            Case TdsType.Int2 : w.B(&H26) : w.B(2)
            Case TdsType.Int4 : w.B(&H26) : w.B(4)
            Case TdsType.Int8 : w.B(&H26) : w.B(8)
            Case TdsType.Bit : w.B(&H68) : w.B(1)
            Case TdsType.Money : w.B(&H6E) : w.B(8)
            ' Precision is always 38 here, unlike SQL Server, which sends the column's declared
            ' precision.
            Case TdsType.Dec : w.B(&H6A) : w.B(17) : w.B(38) : w.B(Scale)
            Case TdsType.Float : w.B(&H6D) : w.B(8)
            Case TdsType.DateTime : w.B(&H6F) : w.B(8)
            ' Text and binary columns always go as max-length PLP types in this stub. SQL Server
            ' sends the declared length for sized columns.
            Case TdsType.NVarChar : w.B(&HE7) : w.U16(&HFFFF) : w.Bytes(TdsWriter.Collation)
            Case TdsType.VarBinary : w.B(&HA5) : w.U16(&HFFFF)
        End Select
        w.BVarChar(Name)
    End Sub

    ''' <summary>Writes one value; a value that does not convert to the column's type goes as NULL.</summary>
    Public Sub WriteValue(w As TdsWriter, v As Object)
        If v IsNot Nothing AndAlso Not TypeOf v Is DBNull Then
            Try
                WriteNonNull(w, v)
                Return
            Catch ex As Exception
                ' falls through to NULL
            End Try
        End If
        Select Case Type
            Case TdsType.NVarChar, TdsType.VarBinary : w.I64(-1)
            Case Else : w.B(0)
        End Select
    End Sub

    Private Sub WriteNonNull(w As TdsWriter, v As Object)
        Select Case Type
            Case TdsType.Int1, TdsType.Int2, TdsType.Int4, TdsType.Int8
                Dim l = ToLong(v)
                Dim t As New TdsWriter()
                Select Case Type
                    Case TdsType.Int1 : t.B(CInt(l))
                    Case TdsType.Int2 : t.U16(CInt(l))
                    Case TdsType.Int4 : t.I32(CInt(l))
                    Case Else : t.I64(l)
                End Select
                w.B(CInt(t.Buf.Length)) : w.Bytes(t.Buf.ToArray())
            Case TdsType.Bit
                Dim l = ToLong(v)
                w.B(1) : w.B(If(l <> 0, 1, 0))
            Case TdsType.Money
                Dim d = Math.Round(ToDec(v), 4)
                Dim l = CLng(d * 10000D)
                w.B(8) : w.I32(CInt(l >> 32)) : w.U32(CUInt(l And &HFFFFFFFFL))
            Case TdsType.Dec
                Dim d = Math.Round(ToDec(v), Scale, MidpointRounding.AwayFromZero)
                Dim scaled = Decimal.Truncate(Math.Abs(d) * CDec(Math.Pow(10, Scale)))
                Dim bits = Decimal.GetBits(scaled)
                w.B(17) : w.B(If(d < 0, 0, 1))
                w.I32(bits(0)) : w.I32(bits(1)) : w.I32(bits(2)) : w.I32(0)
            Case TdsType.Float
                Dim d As Double = If(TypeOf v Is String, Double.Parse(CStr(v), Globalization.CultureInfo.InvariantCulture), Convert.ToDouble(v))
                w.B(8) : w.Bytes(BitConverter.GetBytes(d))
            Case TdsType.DateTime
                Dim dt = ToDate(v)
                Dim days = CInt((dt.Date - New Date(1900, 1, 1)).TotalDays)
                Dim ticks = CUInt(Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3))
                w.B(8) : w.I32(days) : w.U32(ticks)
            Case TdsType.NVarChar
                Dim s = ToText(v)
                Dim d = Encoding.Unicode.GetBytes(s)
                w.I64(d.Length)
                If d.Length > 0 Then w.I32(d.Length) : w.Bytes(d)
                w.I32(0)
            Case TdsType.VarBinary
                Dim d As Byte() = If(TypeOf v Is Byte(), CType(v, Byte()), Encoding.UTF8.GetBytes(ToText(v)))
                w.I64(d.Length)
                If d.Length > 0 Then w.I32(d.Length) : w.Bytes(d)
                w.I32(0)
        End Select
    End Sub

    Public Shared Function ToLong(v As Object) As Long
        If TypeOf v Is String Then
            Dim d As Decimal
            If Decimal.TryParse(CStr(v), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return CLng(Decimal.Truncate(d))
            If String.Equals(CStr(v), "true", StringComparison.OrdinalIgnoreCase) Then Return 1
            If String.Equals(CStr(v), "false", StringComparison.OrdinalIgnoreCase) Then Return 0
            Throw New FormatException()
        End If
        If TypeOf v Is Double Then Return CLng(Math.Truncate(CDbl(v)))
        Return Convert.ToInt64(v)
    End Function

    Public Shared Function ToDec(v As Object) As Decimal
        If TypeOf v Is String Then Return Decimal.Parse(CStr(v), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture)
        Return Convert.ToDecimal(v)
    End Function

    Public Shared Function ToDate(v As Object) As Date
        If TypeOf v Is String Then
            Dim s = CStr(v)
            If s.Trim() = "" Then Return New Date(1900, 1, 1)
            Dim d As Date
            If SqlFunctions.TryParseDate(s, d) Then Return d
            Throw New FormatException()
        End If
        If TypeOf v Is Double Then Return New Date(1900, 1, 1).AddDays(CDbl(v))
        If TypeOf v Is Long Then Return New Date(1900, 1, 1).AddDays(CLng(v))
        Return Convert.ToDateTime(v)
    End Function

    Public Shared Function ToText(v As Object) As String
        If TypeOf v Is Double Then Return CDbl(v).ToString("R", Globalization.CultureInfo.InvariantCulture)
        If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(CType(v, Byte()))
        Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The TDS type for a declared T-SQL column type (as SQLite keeps it); Nothing when unknown.</summary>
    Public Shared Function FromDeclared(decl As String, ByRef scale As Integer) As TdsType?
        If String.IsNullOrEmpty(decl) Then Return Nothing
        Dim d = decl.ToLowerInvariant().Replace("[", "").Replace("]", "").Trim()
        Dim args = ""
        Dim p = d.IndexOf("("c)
        If p >= 0 Then args = d.Substring(p + 1).TrimEnd(")"c, " "c) : d = d.Substring(0, p).Trim()
        Select Case d
            Case "tinyint" : Return TdsType.Int1
            Case "smallint" : Return TdsType.Int2
            Case "int", "integer" : Return TdsType.Int4
            Case "bigint" : Return TdsType.Int8
            Case "bit" : Return TdsType.Bit
            Case "money", "smallmoney" : Return TdsType.Money
            Case "decimal", "numeric"
                scale = 0
                Dim parts = args.Split(","c)
                If parts.Length > 1 Then Integer.TryParse(parts(1).Trim(), scale)
                Return TdsType.Dec
            Case "float", "real", "double" : Return TdsType.Float
            Case "datetime", "smalldatetime", "date", "datetime2" : Return TdsType.DateTime
            Case "image", "varbinary", "binary", "blob", "timestamp" : Return TdsType.VarBinary
            Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "uniqueidentifier", "xml" : Return TdsType.NVarChar
        End Select
        Return Nothing
    End Function
End Class
