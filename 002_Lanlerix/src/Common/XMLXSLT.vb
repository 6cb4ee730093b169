Imports system.data
Imports system.io
Imports system.xml
Imports system.text

Namespace Common
Public Class DBXML

    Public Sub TableSave(ByVal ConnectionString As String, ByVal TableName As String, ByVal XmlFileName As String)
        Dim DS As DataSet = New DataSet
        DsFromDatabase(ConnectionString, DS, TableName, "")
        WriteDsToXmlFile(DS, XmlFileName)
        DS.Dispose()
    End Sub
    Public Sub TableSqlSave(ByVal ConnectionString As String, ByVal TableName As String, ByVal SelectSql As String, ByVal XmlFileName As String)
        Dim DS As DataSet = New DataSet
        DsFromDatabase(ConnectionString, DS, TableName, SelectSql)
        WriteDsToXmlFile(DS, XmlFileName)
        DS.Dispose()
    End Sub
    ''' <summary>
    ''' TablesSQl is a 2-by-N array. Row 0 holds table names and row 1 the matching SELECT text, so
    ''' each column describes one table, and GetLength(1) gives N. For example, (0,0)="A" with
    ''' (1,0)="" loads SELECT * FROM A.
    ''' </summary>
    Public Sub TablesSqlSave(ByVal ConnectionString As String, ByVal TablesSQl As String(,), ByVal XmlFileName As String)
        Dim DS As DataSet = New DataSet
        For cnt As Integer = 0 To TablesSQl.GetLength(1) - 1
            DsFromDatabase(ConnectionString, DS, TablesSQl(0, cnt), TablesSQl(1, cnt))
        Next
        WriteDsToXmlFile(DS, XmlFileName)
        DS.Dispose()
    End Sub
    Public Sub TableSave(ByVal ConnectionString As String, ByVal TableNames As String(), ByVal XmlFileName As String)

        Dim DS As DataSet = New DataSet
        For Each tableName As String In TableNames
            DsFromDatabase(ConnectionString, DS, tableName, "")
        Next
        WriteDsToXmlFile(DS, XmlFileName)
        DS.Dispose()
    End Sub

    ''' <summary>
    ''' This reverses the save methods. The file must hold a DataSet written with its schema, and
    ''' DsToDatabase inserts the rows of its tables into the target database.
    ''' </summary>
    Public Sub TableLoad(ByVal ConnectionString As String, ByVal XmlFileName As String)
        Dim DS As DataSet = New DataSet
        ReadDsFromXmlFile(DS, XmlFileName)
        DsToDatabase(ConnectionString, DS)
        DS.Dispose()
    End Sub

    ''' <summary>
    ''' Writing with XmlWriteMode.WriteSchema puts the column types in the file, so
    ''' ReadDsFromXmlFile can rebuild the tables with the same types. FileMode.Create overwrites an
    ''' existing file, and closing the writer also closes the FileStream beneath it.
    ''' </summary>
    Private Sub WriteDsToXmlFile(ByVal DS As DataSet, ByVal OutputFileName As String)
        If DS Is Nothing Then Exit Sub
        Dim fs As FileStream
        Dim w As XmlTextWriter

        ' using System.Text.Encoding.Unicode with utf=16
        fs = New FileStream(OutputFileName, FileMode.Create)
        w = New XmlTextWriter(fs, System.Text.Encoding.Unicode)

        ' write DS.xml stream
        DS.WriteXml(w, XmlWriteMode.WriteSchema)

        ' close the XmlTextWriter
        w.Close()
    End Sub

    Private Sub ReadDsFromXmlFile(ByRef DS As DataSet, ByVal InputFileName As String)
        If DS Is Nothing Then Exit Sub
        Dim fs As FileStream
        Dim r As XmlTextReader

        ' FileMode.Open throws if the file does not exist. The Finally block closes the stream
        ' even when ReadXml fails.
        fs = New FileStream(InputFileName, FileMode.Open)
        Try
            r = New XmlTextReader(fs)

            ' read in DS.xml
            DS.ReadXml(r)

            r.Close()
        Finally
            fs.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Tables are handled in DS.Tables order. colID collects "oldId:newId" strings for pracownicy
    ''' rows that had to take a new id, and ChangeID applies them to prac_id in later tables. A
    ''' table with prac_id is therefore only remapped if it comes after pracownicy in the DataSet.
    ''' </summary>
    Private Sub DsToDatabase(ByVal ConnectionString As String, ByVal Ds As DataSet)
        Dim colID As New Collection
        For Each Table As DataTable In Ds.Tables
            If Table.TableName.ToLower = "pracownicy" Then
                ' IDENTITY_INSERT ON is sent in the same batch as each insert so the saved id
                ' values go in explicitly. It is switched OFF once, after the loop.
                Dim sSql As String = "SET IDENTITY_INSERT " & Table.TableName & " ON" & vbNewLine
                Dim SqlBuilder As New ADONET.SqlBuilder
                For Each Row As DataRow In Table.Rows
                    Dim s As String = SqlBuilder.GetInsertSql("pracownicy", Row, True)

                    ' When ExecuteQuery returns 0 for the insert, the row is retried under a new
                    ' id of MAX(ID)+1. For example, with MAX(ID)=41 and a saved id of 7, the row
                    ' gets 42 and "7:42" is recorded.
                    If ADONET.ExecuteQuery(ConnectionString, sSql & s, True) = 0 Then
                        Dim LastId As Long = Row("id")
                        Dim NewID As Long = ADONET.GetQuery(ConnectionString, "SELECT MAX(ID) as maxid FROM pracownicy", False, "ADO.NET").Rows(0).Item(0) + 1
                        colID.Add(LastId & ":" & NewID)
                        Row("id") = NewID
                        s = SqlBuilder.GetInsertSql("pracownicy", Row, True)
                        If ADONET.ExecuteQuery(ConnectionString, sSql & s, True) = 0 Then
                            ' If the retry also returns 0, the row is not inserted; only a
                            ' critical message box showing its nazwisko and imie1 appears.
                            MsgBox("Nie mozna przenieść pracownika " & Row("nazwisko") & " " & Row("imie1"), MsgBoxStyle.Critical, "Błąd")
                        End If
                    End If
                Next
                sSql = "SET IDENTITY_INSERT " & Table.TableName & " OFF" & vbNewLine
                ADONET.ExecuteQuery(ConnectionString, sSql, False)
            ElseIf Table.TableName.ToLower = "pracownicyumowy" Then
                Dim sSql As String = "SET IDENTITY_INSERT " & Table.TableName & " ON" & vbNewLine
                Dim SqlBuilder As New ADONET.SqlBuilder
                For Each Row As DataRow In Table.Rows
                    ChangeID(Row, colID)
                    Dim s As String = SqlBuilder.GetInsertSql("pracownicyumowy", Row, True)
                    ADONET.ExecuteQuery(ConnectionString, sSql & s, False)
                Next
                sSql = "SET IDENTITY_INSERT " & Table.TableName & " OFF" & vbNewLine
                ADONET.ExecuteQuery(ConnectionString, sSql, False)
            ElseIf Table.TableName.ToLower = "badania" Or Table.TableName.ToLower = "szkolenia" Then
                'Do nothing
            ElseIf Table.TableName.ToLower = "pracownicybadania" Or Table.TableName.ToLower = "szkoleniapracownicy" Then
                'Do nothing
            Else
                ' All other tables are inserted without the identity switch, after their prac_id
                ' has been remapped.
                Dim SqlBuilder As New ADONET.SqlBuilder
                For Each Row As DataRow In Table.Rows
                    ChangeID(Row, colID)
                    Dim sSql As String = SqlBuilder.GetInsertSql(Table.TableName, Row, False)
                    ADONET.ExecuteQuery(ConnectionString, sSql, False)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Only rows that have a prac_id column are touched. Each entry is split at ':' into old and
    ''' new id, and the first entry whose old id equals prac_id rewrites it; rows with no match keep
    ''' their value.
    ''' </summary>
    Private Sub ChangeID(ByRef Row As DataRow, ByVal colid As Collection)
        If Not Row.Table.Columns.Contains("prac_id") Then Exit Sub
        Dim _id As String
        Dim _arr As String()
        Dim _LastID As Long
        Dim _NewID As Long
        For Each _id In colid
            _arr = _id.Split(":"c)
            _LastID = _arr(0)
            _NewID = _arr(1)
            If Row("prac_id") = _LastID Then
                Row("prac_id") = _NewID
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' An empty SQl falls back to SELECT * FROM TableName. Fill adds the rows to the DataTable
    ''' named TableName, so two calls with the same name put both results into one table.
    ''' </summary>
    Private Sub DsFromDatabase(ByVal ConnectionString As String, ByRef Ds As DataSet, ByVal TableName As String, Optional ByVal SQl As String = "")
        If SQl = "" Then SQl = "SELECT * FROM " & TableName
        Dim da As New SqlClient.SqlDataAdapter(SQl, ConnectionString)
        da.Fill(Ds, TableName)
        da.SelectCommand.Connection.Close()
        da.Dispose()
    End Sub
End Class
''' <summary>
''' Reads SQL Server column metadata for one table once, at construction, and answers per-column
''' questions from that stored result.
''' </summary>
Public Class FieldInformation

    Private _Dt As DataTable

    Public Sub New(ByVal COnnectionString As String, ByVal TableName As String)
        Dim Sql As String
        Sql = "SELECT * FROM "
        Sql = Sql & "syscolumns INNER JOIN sysobjects ON syscolumns.id=sysobjects.id "
        ' Doubling each apostrophe keeps a name such as O'Brien inside the quoted literal.
        Sql = Sql & "WHERE sysobjects.name='" & Replace(TableName, "'", "''") & "'"
        _Dt = ADONET.GetQuery(COnnectionString, Sql, False, "ADO.NET")
    End Sub
    Public Function FieldMaxLength(ByVal FieldName As String) As Integer
        Dim dr As DataRow = GetFieldInformation(FieldName)
        ' syscolumns.length is a byte count, so an nvarchar(50) column reports 100.
        FieldMaxLength = dr("length")
    End Function
    Public Function IsNullAble(ByVal FieldName As String) As Boolean
        Dim dr As DataRow = GetFieldInformation(FieldName)
        IsNullAble = dr("isnullable")
    End Function
    ''' <summary>
    ''' Matches the first result column, syscolumns.name, without regard to case. With no match it
    ''' returns Nothing, and FieldMaxLength and IsNullAble index the row directly, so they need an
    ''' existing column name.
    ''' </summary>
    Private Function GetFieldInformation(ByVal FieldName As String) As DataRow
        Dim dr As DataRow
        For Each dr In _Dt.Rows
            If dr(0).ToString.ToUpper = FieldName.ToUpper Then
                Return dr
            End If
        Next
        Return Nothing
    End Function

End Class
End Namespace
