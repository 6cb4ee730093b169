Imports System.Data.SqlClient

Namespace Common
''' <summary>
''' Shared helpers for SQL Server that build connection strings, run text commands and stored
''' procedures, and, through the nested SqlBuilder, turn DataRow contents into INSERT, UPDATE,
''' DELETE, lookup and CREATE PROCEDURE text. Each method that opens a connection also closes it,
''' except GetQueryDR, whose returned reader owns its connection.
''' </summary>
Public Class ADONET

    ''' <summary>
    ''' Zwraca connection string z podanych parametrów
    ''' </summary>
    Public Shared Function BuildConnection(ByVal Server As String, ByVal DatabaseName As String) As String
        ' An empty server name falls back to localhost, and VB string comparison treats Nothing as
        ' "", so Nothing gets the same default; for example, BuildConnection("", "Shop") gives
        ' "Data Source=localhost;Integrated Security=SSPI;Initial Catalog=Shop".
        If Server = "" Then Server = "localhost"

        Return "Data Source=" & Server & ";" & _
               "Integrated Security=SSPI;" & _
               "Initial Catalog=" & DatabaseName
    End Function

    ''' <summary>
    ''' Zwraca connection string z podanych parametrów
    ''' </summary>
    Public Shared Function BuildConnection(ByVal Server As String, _
                                           ByVal DatabaseName As String, _
                                           ByVal Auth As Boolean, _
                                           ByVal User As String, _
                                           ByVal Pwd As String) As String
        Dim Con As String = ""

        If Server = "" Then Server = "localhost"

        ' Auth True builds a SQL login string that carries user id and password and sets persist
        ' security info=True; Auth False builds a Windows authentication string with SSPI and
        ' persist security info=False.
        If Auth Then
            'Logowanie Uzytkownika
            Con = "data source=" & Server & ";" & _
                  "password=" & Pwd & ";" & _
                  "initial catalog=" & DatabaseName & ";" & _
                  "persist security info=True;" & _
                  "user id=" & User
        Else
            'Logowanie NT
            Con = "data source=" & Server & ";" & _
                  "integrated security=SSPI;" & _
                  "initial catalog=" & DatabaseName & ";" & _
                  "persist security info=False;"
        End If

        Return Con
    End Function

    ''' <summary>
    ''' Wykonuje S.Q.L. bez zwracania result setu, zwraca ilosc zmienionych wierszy
    ''' </summary>
    Public Shared Function ExecuteQuery(ByVal ConnectionString As String, _
                                        ByVal SqlQuery As String, _
                                        Optional ByVal SilentMode As Boolean = False) As Integer

        'Open Connecion
        Dim oConn As New SqlConnection(ConnectionString)

        ' If the connection fails to open, the critical message box is shown even when SilentMode
        ' is True, and 0 is returned, the same value as a command that touched no rows.
        Try
            'Open Connecion
            oConn.Open()
        Catch
            MsgBox("Nie udalo się otworzyć połączenia", MsgBoxStyle.Critical, "AdoNET.ExecuteQuery")
            Return 0
        End Try

        'Create the Command
        Dim oComm As New SqlCommand(SqlQuery, oConn)

        'Execute
        Try
            ' Returning from inside Try still runs Finally, so the command and connection are
            ' released before the caller receives the affected-row count.
            Return oComm.ExecuteNonQuery()
        Catch ex As SqlException
            ' SilentMode only hides the message and the method still returns 0; the message shows
            ' the server error number, the SQL text and the whole connection string.
            If Not SilentMode Then
                Dim strError As String = "Błąd: (" & ex.Number & ") " & ex.Message & vbNewLine & vbNewLine
                strError &= "Sql source:" & vbNewLine & SqlQuery & vbNewLine
                strError &= vbNewLine & "w: ExecuteQuery" & vbNewLine & vbNewLine
                strError &= "CN:" & ConnectionString & vbNewLine
                MsgBox(strError, MsgBoxStyle.Exclamation, "ADO.NET")
            End If
            Return 0
        Catch ex As Exception
            If Not SilentMode Then
                Dim strError As String = "Błąd: " & ex.Message & vbNewLine & vbNewLine
                strError &= "Sql source:" & vbNewLine & SqlQuery & vbNewLine
                strError &= vbNewLine & "w: ExecuteQuery" & vbNewLine & vbNewLine
                strError &= "CN:" & ConnectionString & vbNewLine
                MsgBox(strError, MsgBoxStyle.Exclamation, "ADO.NET")
            End If
            Return 0
        Finally
            oComm.Dispose()
            oConn.Close()
            oConn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Zwraca DataTable z Query
    ''' </summary>
    Public Shared Function GetQuery(ByVal ConnectionString As String, _
                                    ByVal Query As String, _
                                    Optional ByVal SilentMode As Boolean = False, _
                                    Optional ByVal TitleMSg As String = "ADO.NET") As DataTable
        ' The adapter creates its own SqlConnection from the string; opening it explicitly here
        ' lets Finally close it whether or not Fill succeeds.
        Dim oDa As New SqlDataAdapter(Query, ConnectionString)
        Dim oDt As New DataTable

        Try
            oDa.SelectCommand.Connection.Open()
            ' On any exception the table is still returned, empty or partly filled but never
            ' Nothing, so callers such as IsRecord see zero rows after a failure.
            oDa.Fill(oDt)
        Catch ex As SqlException
            If Not SilentMode Then
                Dim strError As String = "Błąd: (" & ex.Number & ") " & ex.Message & vbNewLine & vbNewLine
                strError &= "Sql source:" & vbNewLine & Query & vbNewLine
                strError &= vbNewLine & "w: GetQuery" & vbNewLine & vbNewLine
                strError &= "CN:" & ConnectionString & vbNewLine
                ' TitleMSg only sets the caption of the message box.
                MsgBox(strError, MsgBoxStyle.Exclamation, TitleMSg)
            End If
        Catch ex As Exception
            If Not SilentMode Then
                Dim strError As String = "Błąd: " & ex.Message & vbNewLine & vbNewLine
                strError &= "Sql source:" & vbNewLine & Query & vbNewLine
                strError &= vbNewLine & "w: GetQuery"
                strError &= "CN:" & ConnectionString & vbNewLine
                MsgBox(strError, MsgBoxStyle.Exclamation, TitleMSg)
            End If
        Finally
            oDa.SelectCommand.Connection.Close()
            oDa.Dispose()
        End Try

        Return oDt
    End Function

    ''' <summary>
    ''' Wykonuje S.Q.L. bez zwracania result setu, zwraca nowa wartosc ID
    ''' </summary>
    Public Shared Function ExecuteInsertQuery(ByVal ConnectionString As String, _
                                              ByVal SqlQuery As String, _
                                              ByVal TableName As String) As Long
        ' The appended SELECT runs in the same batch and scope as the caller's statement, so when
        ' SqlQuery itself returns no rows, the first result set the reader sees holds the identity
        ' it generated.
        SqlQuery &= vbNewLine & "SELECT SCOPE_IDENTITY() AS ID"

        'Open Connecion
        Dim oConn As New SqlConnection(ConnectionString)

        'Open Connecion
        oConn.Open()

        'Create the Command
        Dim oComm As New SqlCommand(SqlQuery, oConn)

        'Execute
        Dim oDr As SqlDataReader = Nothing
        ' Unlike ExecuteQuery there is no Catch: open and execution errors reach the caller, and
        ' once inside Try, Finally still closes the reader, command and connection; the Object
        ' from GetValue(0) is converted implicitly to Long.
        Try
            oDr = oComm.ExecuteReader()
            oDr.Read()
            ExecuteInsertQuery = oDr.GetValue(0)
        Finally
            If oDr IsNot Nothing Then oDr.Close()
            oComm.Dispose()
            oConn.Close()
            oConn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Zwraca prosty string z słownika z klauzulą CASE
    ''' </summary>
    ''' <remarks>Dictionary schema: string, string</remarks>
    Public Shared Function GetCaseString(ByVal DictionaryDT As DataTable, _
                                         ByVal ForFieldName As String) As String
        ' Worked example: rows (1,"Open") and (2,"It's") with field Status give "Status=CASE
        ' Status WHEN 1 THEN 'Open' WHEN 2 THEN 'It''s'  END", with a double space before END
        ' because each WHEN part already ends with one.
        GetCaseString = ForFieldName & "=CASE " & ForFieldName & " "
        For Each iDR As DataRow In DictionaryDT.Rows
            ' The first column is written unquoted, so it must already be a literal valid for the
            ' field's type; the second column is quoted, with embedded single quotes doubled.
            GetCaseString &= "WHEN " & iDR(0) & " THEN '" & iDR(1).ToString().Replace("'", "''") & "' "
        Next
        GetCaseString &= " END"
    End Function

    ''' <summary>
    ''' Zwraca DataTable ze stored procedure
    ''' </summary>
    Public Shared Function GetTableFromStoredProcedure(ByVal ConnectionString As String, _
                                                       ByVal spName As String, _
                                                       ByVal ParamArray Parameters() As SqlParameter) As DataTable
        'Connection
        Dim oConn As New SqlConnection(ConnectionString)
        'Command
        Dim oCmd As New SqlCommand(spName, oConn)
        'Adapter
        Dim da As New SqlDataAdapter(oCmd)
        Dim dt As New DataTable

        ' There is no Catch, so errors propagate to the caller after Finally has released the
        ' adapter, command and connection.
        Try
            With oCmd
                .CommandType = CommandType.StoredProcedure
                .Connection.Open()
                ' DeriveParameters asks the server for the procedure's parameter list, which is
                ' why the connection is opened first; it fills oCmd.Parameters, and the caller's
                ' SqlParameter objects serve only as name/value pairs copied onto the derived
                ' ones.
                SqlCommandBuilder.DeriveParameters(oCmd)
                For i As Integer = 0 To Parameters.Length - 1
                    ' Each lookup is by ParameterName, so the names passed in must match the
                    ' derived names exactly, including the leading @.
                    .Parameters(Parameters(i).ParameterName).Value = Parameters(i).Value
                Next
            End With
            ' Fill finds the connection already open and leaves it open, so the explicit Close in
            ' Finally is what releases it.
            da.Fill(dt)
        Finally
        da.Dispose()
        oCmd.Dispose()
        oCmd = Nothing
        oConn.Close()
        End Try

        Return dt
    End Function


    ''' <summary>
    ''' Chooses which statement UpdateRow builds and executes.
    ''' </summary>
    Public Enum UpdateRowType
        Add
        Change
        Delete
    End Enum

    ''' <summary>
    ''' Chooses the procedure name suffix and parameter list that GetHeaderSP writes.
    ''' </summary>
    Public Enum enStoredProcedureType
        Insert
        Update
        Delete
    End Enum

    ''' <summary>
    ''' Standard function update / add / delete based on datarow
    ''' </summary>
    ''' <param name="ViewName">Widok dla ktorego dodawany jest wiesz (Widok = widoczne kolumi + schowane kolumny)</param>
    ''' <param name="dr">Datarow bazowany na calej tabeli lub widoku</param>
    ''' <history>
    ''' 2005-05-31
    ''' </history>
    Public Shared Function UpdateRow(ByVal ConnectionString As String, _
                                     ByVal ViewName As String, _
                                     ByVal dr As DataRow, _
                                     ByVal Command As ADONET.UpdateRowType, _
                                     ByRef ID As Long) As Boolean
        'Updateable Elements
        Dim strSQL As String = ViewName
        Dim strCommand As String = ""
        Dim intReturn As Integer
        Dim Builder As New ADONET.SqlBuilder()

        Select Case Command
            Case ADONET.UpdateRowType.Add     'ADD
                'Insert
                strCommand = Builder.GetInsertSql(strSQL, dr, False)
            Case ADONET.UpdateRowType.Change     'CHANGE
                'Change
                strCommand = Builder.GetUpdateSql(strSQL, dr, ID)
            Case ADONET.UpdateRowType.Delete     'DELETE
                ' The database is asked through AllowDelete before anything runs; a False answer
                ' returns at once, with no statement executed and ID left unchanged.
                If Not AllowDelete(ConnectionString, ViewName, ID) Then Return False

                'Remove
                strCommand = Builder.GetDeleteSql(strSQL, ID)
                ' ID becomes -1 as soon as the DELETE text is built, before it runs, so the caller
                ' sees -1 whether or not a row was actually removed.
                ID = -1
        End Select

        ' ExecuteQuery shows its own message on failure and returns 0, which makes UpdateRow
        ' return False.
        intReturn = ADONET.ExecuteQuery(ConnectionString, strCommand)

        If Command = ADONET.UpdateRowType.Add Then
            ' The new row's ID is found by matching every column after the first against the row's
            ' values; this runs whatever intReturn was, takes the first row when several match,
            ' and leaves ID as passed in when none does.
            Dim strQueryFindID As String = Builder.GetFindSql(strSQL, dr)
            Dim dt As DataTable = ADONET.GetQuery(ConnectionString, strQueryFindID)
            If dt.Rows.Count > 0 Then ID = dt.Rows(0)(0)
            dt.Dispose()
        End If

        ' Only exactly one affected row counts as success; 0, from failure or no match, and any
        ' count above 1 both give False.
        Return IIf(intReturn = 1, True, False)
    End Function

    ''' <summary>
    ''' Sprawdza czy mozna dany rekord usunac
    ''' </summary>
    Private Shared Function AllowDelete(ByVal ConnectionString As String, _
                                        ByVal TableName As String, _
                                        ByVal ID As String) As Boolean
        ' Calls a scalar function named after the table; for example, ViewName "Orders" with ID 7
        ' gives "SELECT dbo.Orders_allowdelete(7) AS ile", where ID arrives as UpdateRow's Long
        ' converted implicitly to String.
        Dim sql As String = "SELECT dbo." & TableName & "_allowdelete(" & ID & ") AS ile"
        Dim resultDelete As Boolean = True
        Dim da As New SqlDataAdapter(sql, ConnectionString)
        Dim dt As New DataTable
        Try
            da = New SqlDataAdapter(sql, ConnectionString)
            da.SelectCommand.Connection.Open()
            da.Fill(dt)
            ' The first cell is converted to Boolean, so bit 1 or any nonzero number permits the
            ' delete.
            resultDelete = dt.Rows(0)(0)
        Catch
            ' Any failure, such as a missing function, an open error or no rows, falls back to
            ' permitting the delete.
            resultDelete = True
        Finally
            da.SelectCommand.Connection.Close()
            da.Dispose()
        End Try
        Return resultDelete
    End Function

    ''' <summary>
    ''' Zwraca SqlDatareader z query
    ''' </summary>
    Public Shared Function GetQueryDR(ByVal ConnectionString As String, _
                                      ByVal Query As String) As SqlDataReader
        Dim oConn As New SqlConnection(ConnectionString)
        Dim Comm As SqlCommand = New SqlCommand(Query, oConn)
        Dim Reader As SqlDataReader

        Comm.Connection.Open()
        ' CloseConnection ties the connection's lifetime to the reader, so the caller must Close
        ' or Dispose the reader to release it; open and execution errors propagate uncaught.
        Reader = Comm.ExecuteReader(CommandBehavior.CloseConnection)

        Return Reader
    End Function

    ''' <summary>
    ''' Only DBNull is replaced, and Nothing and other values pass through unchanged; for example,
    ''' CorrectNull(DBNull.Value) returns 0, while CorrectNull(DBNull.Value, "") returns "", which
    ''' is how GetFieldValues uses it.
    ''' </summary>
    Public Shared Function CorrectNull(ByVal Value As Object, Optional ByVal CorrectValue As Object = 0) As Object
        If IsDBNull(Value) Then Return CorrectValue
        Return Value
    End Function

    Public Shared Sub CorrectNullFill(ByRef ToValue As Object, ByVal FromValue As Object)
        ' A DBNull source leaves the target holding its previous value, so callers can preset a
        ' default before calling.
        If Not IsDBNull(FromValue) Then ToValue = FromValue

    End Sub

    ''' <summary>
    ''' Zwraca czy jest jakikolwiek rekord
    ''' </summary>
    Public Shared Function IsRecord(ByVal ConnectionString As String, _
                                    ByVal SQL As String) As Boolean
        ' GetQuery reports errors itself and returns an empty table, so a failing query yields
        ' False after its message box.
        Return IIf(GetQuery(ConnectionString, SQL).Rows.Count > 0, True, False)
    End Function

    ''' <summary>
    ''' Zwraca czy jest jakikolwiek rekord
    ''' </summary>
    Public Shared Function IsRecord(ByVal Table As DataTable) As Boolean
        Return IIf(Table.Rows.Count > 0, True, False)
    End Function

    Private Shared Sub DbError(ByVal Msg As String, ByVal Source As String)
        Utility.ShowError(Msg, Source, "Lanlerix")
    End Sub

    Public Shared Function GetCreateStoredProcedure(ByVal ConnectionString As String, _
                                                    ByVal Tablename As String) As String
        Dim strSqlQuery As String
        Dim builder As New ADONET.SqlBuilder
        Dim dr As DataRow

        'Get Table
        strSqlQuery = "SELECT * FROM " & Tablename
        ' SELECT * fills the table only so that its columns define the schema; NewRow yields an
        ' empty, detached row, and the SP builders read only its column names and types.
        dr = GetQuery(ConnectionString, strSqlQuery).NewRow

        'BUILD  
        'GET_INSERT
        GetCreateStoredProcedure = builder.GetInsertSP(Tablename, dr)
        'GET_UPDATE
        GetCreateStoredProcedure &= builder.GetUpdateSP(Tablename, dr)
        'GET_DELETE
        GetCreateStoredProcedure &= builder.GetDeleteSP(Tablename)

    End Function

    Public Shared Function DBFormatNumber(ByVal Value As String) As String
        ' Only commas become dots, for example "12,5" becomes "12.5"; nothing else is reformatted.
        Return Value.Replace(",", ".")
    End Function

    Public Shared Sub ShowError()
        ' Reads the VB Err object, so the text means something only when Err holds an error, as
        ' inside an On Error handler.
        Dim msg As String = "Błąd: " & Err.Number & " w " & Err.Source & vbNewLine
        msg &= Err.Description

        MsgBox(msg, MsgBoxStyle.Critical, "Błąd ADO")
    End Sub

    ''' <summary>
    ''' Builder of SQL
    ''' </summary>
    Public Class SqlBuilder
        ''' <summary>
        ''' Nieznane lets GetSqlFromValues choose Update or Insert by checking for a matching row,
        ''' and InsertOrNone inserts only when no match exists; Insert and Update are used as given
        ''' without a database check.
        ''' </summary>
        Public Enum enSqlBuilderType
            Nieznane
            Insert
            Update
            InsertOrNone
        End Enum

        ''' <summary>
        ''' Tworzy zapytanie wyszukujace ID na podstawie warunkow
        ''' </summary>
        ''' <param name="ConnectionString"></param>
        ''' <param name="TableName"></param>
        ''' <param name="WhereNames"></param>
        ''' <param name="WhereValues"></param>
        Public Function GetSqlFindIDFromValues(ByVal ConnectionString As String, _
                                               ByVal TableName As String, _
                                               ByVal WhereNames() As String, _
                                               ByVal WhereValues() As String) As String
            Dim strSql As String = ""
            Dim i As Integer


            ' Values are pasted verbatim, so string values must already carry their own quotes;
            ' ConnectionString plays no part in the text built here.
            strSql = "SELECT ID FROM " & TableName & " WHERE "
            For i = 0 To WhereNames.Length - 1
                strSql &= WhereNames(i) & "=" & WhereValues(i) & " and "
            Next
            ' Worked example: names {"Code","Year"} and values {"'A1'","2005"} build "SELECT ID
            ' FROM T WHERE Code='A1' and Year=2005 and ", and cutting the last four characters
            ' removes "and ", leaving one trailing space; at least one pair is expected.
            strSql = strSql.Substring(0, strSql.Length - 4)

            Return strSql
        End Function

        ''' <summary>
        ''' Tworzy komende dla Insert/Update/None
        ''' </summary>
        ''' <param name="ConnectionString"></param>
        ''' <param name="TableName"></param>
        ''' <param name="WhereNames"></param>
        ''' <param name="WhereValues"></param>
        ''' <param name="FIeldsNames"></param>
        ''' <param name="FieldsValues"></param>
        ''' <param name="Typ"></param>
        Public Function GetSqlFromValues(ByVal ConnectionString As String, _
                                         ByVal TableName As String, _
                                         ByVal WhereNames() As String, _
                                         ByVal WhereValues() As String, _
                                         ByVal FIeldsNames() As String, _
                                         ByVal FieldsValues() As String, _
                                         Optional ByVal Typ As enSqlBuilderType = enSqlBuilderType.Nieznane, _
                                         Optional ByRef FindID As Long = 0) As String
            Dim strSql As String = ""
            Dim strSqlWhere As String
            Dim i As Integer


            ' The WHERE clause is built once and reused both for the existence check and as the
            ' UPDATE condition.
            strSql = "SELECT ID FROM " & TableName & " "
            strSqlWhere = "WHERE "
            For i = 0 To WhereNames.Length - 1
                strSqlWhere &= WhereNames(i) & "=" & WhereValues(i) & " and "
            Next
            strSqlWhere = strSqlWhere.Substring(0, strSqlWhere.Length - 4)
            strSql &= strSqlWhere

            Select Case Typ
                ' When a row matches, FindID takes the ID of the first row and an empty string is
                ' returned, meaning there is nothing to execute, so callers must test for "";
                ' FindID is written only on this path, and the lookup query runs twice here.
                Case enSqlBuilderType.InsertOrNone
                    If ADONET.IsRecord(ConnectionString, strSql) Then
                        FindID = ADONET.GetQuery(ConnectionString, strSql).Rows(0)(0)
                        Return ""
                    Else
                        Typ = enSqlBuilderType.Insert
                    End If
                ' With Nieznane, any matching row turns the call into an Update, otherwise an
                ' Insert.
                Case enSqlBuilderType.Nieznane
                    If ADONET.IsRecord(ConnectionString, strSql) Then
                        Typ = enSqlBuilderType.Update
                    Else
                        Typ = enSqlBuilderType.Insert
                    End If
            End Select

            If Typ = enSqlBuilderType.Update Then
                'Update
                strSql = "UPDATE " & TableName & " SET "
                For i = 0 To FIeldsNames.Length - 1
                    strSql &= FIeldsNames(i) & "=" & FieldsValues(i) & ","
                Next
                ' Worked example: fields {"Price"} with {"12.5000"} and the WHERE above give
                ' "UPDATE T SET Price=12.5000 WHERE Code='A1' ", which becomes "...Price=12.50..."
                ' after the trimming below.
                strSql = strSql.Substring(0, strSql.Length - 1)

                strSql = strSql & " " & strSqlWhere
            Else
                'Insert
                strSql = "INSERT INTO " & TableName & " ("
                strSqlWhere = " VALUES ("
                ' An insert writes the WHERE columns first and the field columns after them, so
                ' the lookup key is stored with the new row; for example, "INSERT INTO T
                ' (Code,Price) VALUES ('A1',12.5000)".
                For i = 0 To WhereNames.Length - 1
                    strSql &= WhereNames(i) & ","
                    strSqlWhere &= WhereValues(i) & ","
                Next
                For i = 0 To FieldsValues.Length - 1
                    strSql &= FIeldsNames(i) & ","
                    strSqlWhere &= FieldsValues(i) & ","
                Next
                strSql = strSql.Substring(0, strSql.Length - 1)
                strSqlWhere = strSqlWhere.Substring(0, strSqlWhere.Length - 1)

                strSql = strSql & ")" & strSqlWhere & ")"
            End If

            ' The four-zero tails are trimmed across the whole statement text, string literals
            ' included, so "12.5000" becomes "12.50" and "3,0000" becomes "3,00".
            strSql = strSql.Replace(",0000", ",00")
            strSql = strSql.Replace(".0000", ".00")

            Return strSql
        End Function
#Region " Builder: SQL "

        ''' <summary>
        ''' Tworzy komende insert bazujac na DataRow i Nazwie tabeli
        ''' </summary>
        ''' <param name="TableName">Nazwa tabeli</param>
        ''' <param name="Row">Row z danymi</param>
        ''' <param name="withID">Fold: "" | Desc: Wrzucanie wartosci ID</param>
        ''' <returns>Full SQL</returns>
        ''' <remarks><history>2005-05-01</history></remarks>
        Public Function GetInsertSql(ByVal TableName As String, ByVal Row As DataRow, Optional ByVal withID As Boolean = False) As String
            Dim strSql As String = "INSERT INTO " & TableName

            ' Names and values come from the same column range, so the two lists line up; withID
            ' False skips column 0, which these builders treat as the key column.
            strSql &= " (" & GetFieldNames(Row, ",", withID) & ")"
            strSql &= " VALUES (" & GetFieldValues(Row, ",", withID) & ")"

            Return strSql

        End Function

        ''' <summary>
        ''' Tworzy komende update bazujac na DataRow i Nazwie tabeli
        ''' </summary>
        ''' <param name="TableName">Nazwa tabeli</param>
        ''' <param name="Row">Row z danymi</param>
        ''' <returns>Full SQL</returns>
        ''' <remarks><history>2005-05-01</history></remarks>
        Public Function GetUpdateSql(ByVal TableName As String, ByVal Row As DataRow, ByVal ID As Long) As String
            Dim strSql As String = ""

            strSql = "UPDATE " & TableName
            strSql &= " SET " & GetFieldNamesValues(Row, ",")
            ' Column 0 is never in SET, and the row is identified only by a column named id
            ' compared with the ID argument, not by the row's own first value.
            strSql &= " WHERE id=" & ID

            Return strSql
        End Function

        ''' <summary>
        ''' Tworzy komende delete
        ''' </summary>
        ''' <param name="TableName">Nazwa tabeli</param>
        ''' <returns>Full SQL</returns>
        ''' <remarks><history>2005-05-01</history></remarks>
        Public Function GetDeleteSql(ByVal TableName As String, ByVal ID As Long) As String
            Return "DELETE FROM " & TableName & " WHERE id=" & ID
        End Function

        ''' <summary>
        ''' Tworzy komende find
        ''' </summary>
        ''' <param name="TableName">Nazwa tabeli</param>
        ''' <param name="Row">Dane ktore wyszukujemy</param>
        ''' <returns>Full SQL</returns>
        ''' <remarks><history>2005-05-01</history></remarks>
        Public Function GetFindSql(ByVal TableName As String, ByVal Row As DataRow) As String
            Dim strSql As String

            strSql = "SELECT id FROM " & TableName
            ' Conditions are joined with " and ", and null values become "is null", so the lookup
            ' matches the row UpdateRow has just inserted.
            strSql &= " WHERE " & GetFieldNamesValuesFind(Row, " and ")

            Return strSql
        End Function

        ''' <summary>
        ''' Zwraca liste nazw kolumn
        ''' </summary>
        ''' <param name="Row">Wiersz zrodlowy</param>
        ''' <param name="Separator">Separator list: default: ","</param>
        ''' <param name="withID">Fold: "" | Desc: Wrzucanie wartosci ID</param>
        ''' <returns>String Lista nazw oddzielonych separator</returns>
        ''' <remarks><history>2005-05-01</history></remarks>
        Private Function GetFieldNames(ByVal Row As DataRow, ByVal Separator As String, Optional ByVal withID As Boolean = False) As String
            Dim strOutput As String = ""
            Dim i As Integer
            Dim withoutID As Integer = 1

            ' withoutID is the first column index used: 1 skips column 0, and 0 includes it.
            If withID Then withoutID = 0
            For i = withoutID To Row.Table.Columns.Count - 1
                strOutput &= Row.Table.Columns(i).ColumnName & Separator
            Next
            ' Trims the final separator, so at least one column must fall in the range.
            strOutput = strOutput.Substring(0, strOutput.Length - Separator.Length)

            Return strOutput
        End Function

        ''' <summary>
        ''' Zwraca liste wartosci
        ''' </summary>
        ''' <param name="Row">Wiersz zrodlowy</param>
        ''' <param name="Separator">Separator list: default: ","</param>
        ''' <param name="withID">Fold: "" | Desc: Wrzucanie wartosci ID</param>
        ''' <returns>String Lista wartosci oddzielonych separator</returns>
        ''' <remarks><history>2005-05-01</history></remarks>
        Private Function GetFieldValues(ByVal Row As DataRow, ByVal Separator As String, Optional ByVal withID As Boolean = False) As String
            Dim strOutput As String = ""
            Dim i As Integer
            Dim withoutID As Integer = 1
            Dim Val As String

            If withID Then withoutID = 0
            For i = withoutID To Row.Table.Columns.Count - 1
                ' DBNull is turned into "" first, so CorrectValue's empty-string rules decide how
                ' a missing value is written.
                Val = ADONET.CorrectNull(Row(i), "")
                Val = CorrectValue(Row.Table.Columns(i).DataType, Val)
                strOutput &= Val & Separator
            Next
            strOutput = strOutput.Substring(0, strOutput.Length - Separator.Length)

            Return strOutput

        End Function

        ''' <summary>
        ''' Zwraca liste nazw i wartosci dla Update: np. nazwa='wartosc'
        ''' </summary>
        ''' <param name="Row">Wiersz zrodlowy</param>
        ''' <param name="Separator">Separator list: default: ","</param>
        ''' <returns>String Lista nazw i wartosc oddzielonych separator</returns>
        ''' <remarks><history>2005-05-01</history></remarks>
        Private Function GetFieldNamesValues(ByVal Row As DataRow, ByVal Separator As String) As String
            Dim strOutput As String = ""
            Dim i As Integer
            Dim fName As String
            Dim fValue As String

            With Row
                For i = 1 To .Table.Columns.Count - 1
                    fName = .Table.Columns(i).ColumnName
                    ' DBNull.ToString() gives "", so missing values reach CorrectValue the same
                    ' way as in GetFieldValues.
                    fValue = .Item(i).ToString()

                    fValue = CorrectValue(.Table.Columns(i).DataType, fValue)
                    strOutput &= fName & "=" & fValue & Separator
                Next
            End With
            strOutput = strOutput.Substring(0, strOutput.Length - Separator.Length)

            Return strOutput
        End Function

        ''' <summary>
        ''' Zwraca liste nazw i wartosci dla Find
        ''' </summary>
        ''' <param name="Row">Wiersz zrodlowy</param>
        ''' <param name="Separator">Separator list: default: ","</param>
        ''' <returns>String Lista nazw i wartosc oddzielonych separator</returns>
        ''' <remarks><history>2005-05-01</history></remarks>
        Private Function GetFieldNamesValuesFind(ByVal Row As DataRow, ByVal Separator As String) As String
            Dim strOutput As String = ""
            Dim i As Integer
            Dim fName As String
            Dim fValue As String

            With Row
                For i = 1 To .Table.Columns.Count - 1
                    fName = .Table.Columns(i).ColumnName
                    fValue = .Item(i).ToString()

                    fValue = CorrectValue(.Table.Columns(i).DataType, fValue)
                    ' In SQL an equality with null is never true, so null values are matched with
                    ' "is null".
                    If fValue = "null" Then
                        strOutput &= fName & " is " & fValue & Separator
                    Else
                        strOutput &= fName & "=" & fValue & Separator
                    End If
                Next
            End With
            strOutput = strOutput.Substring(0, strOutput.Length - Separator.Length)

            Return strOutput
        End Function

        ''' <summary>
        ''' Converts the text of a value into the literal that goes into SQL, chosen by the column's
        ''' type: strings go to Formating.AddOgraniczniki with a single quote; empty Date and
        ''' Boolean values become null; an empty Decimal becomes 0, so a find compares it with =0
        ''' and not with is null; any other empty value becomes null; and non-empty values of other
        ''' types pass through unchanged, for example an Int32 42 stays "42".
        ''' </summary>
        Private Function CorrectValue(ByVal Type As Type, ByVal Value As String) As String
            If Type Is GetType(String) Then
                Value = Formating.AddOgraniczniki(Value, "'")
            ElseIf Type Is GetType(Date) Then
                If Value = "" Then
                    Value = "null"
                Else
                    Value = Formating.ToDBDateFromDBString(Value)
                End If
            ElseIf Type Is GetType(Boolean) Then
                If Value = "" Then
                    Value = "null"
                Else
                    ' CBool parses the row's text form, for example "True", before
                    ' Formating.ToDbBoolean formats it.
                    Value = Formating.ToDbBoolean(CBool(Value))
                End If
            ElseIf Type Is GetType(Decimal) Then
                If Value = "" Then
                    Value = "0"
                Else
                    ' CDec parses, in the current culture, the text that ToString produced in that
                    ' same culture.
                    Value = Formating.ToDBNumeric(CDec(Value))
                End If
            Else
                If Value = "" Then Value = "null"
            End If

            Return Value
        End Function
#End Region

#Region " Builder: SP "

        ''' <summary>
        ''' Tworzy komende insert bazujac na DataRow i Nazwie tabeli
        ''' </summary>
        ''' <param name="TableName">Nazwa tabeli</param>
        ''' <param name="Row">Row z danymi</param>
        ''' <returns>Full SQL</returns>
        ''' <remarks><history>2005-05-03</history></remarks>
        Public Function GetInsertSP(ByVal TableName As String, ByVal Row As DataRow) As String
            ' Worked example: columns (id Int32, Name String, Price Decimal) give "CREATE
            ' PROCEDURE T_insert", then "@param1 nvarchar(100),@param2 money", then "AS", then
            ' "INSERT INTO T (Name,Price) VALUES (@param1,@param2)" and GO, each on its own line.
            Dim strSP As String = GetHeaderSP(ADONET.enStoredProcedureType.Insert, TableName, Row)

            strSP &= "INSERT INTO " & TableName
            strSP &= " (" & GetFieldNamesSP(Row, ",") & ")"
            strSP &= " VALUES (" & GetFieldValuesSP(Row, ",") & ")"
            strSP &= vbNewLine & "GO" & vbNewLine

            Return strSP
        End Function

        ''' <summary>
        ''' Tworzy komende update bazujac na DataRow i Nazwie tabeli
        ''' </summary>
        ''' <param name="TableName">Nazwa tabeli</param>
        ''' <param name="Row">Row z danymi</param>
        ''' <returns>Full SQL</returns>
        ''' <remarks><history>2005-05-03</history></remarks>
        Public Function GetUpdateSP(ByVal TableName As String, ByVal Row As DataRow) As String
            Dim strSP As String = GetHeaderSP(ADONET.enStoredProcedureType.Update, TableName, Row)

            strSP &= "UPDATE " & TableName
            ' Add=1 shifts the placeholders by one, because in the update header @param1 is column
            ' 0; for the same table this gives "UPDATE T SET Name=@param2,Price=@param3 WHERE
            ' id=@param1".
            strSP &= " SET " & GetFieldNamesValuesSP(Row, ",", 1)
            strSP &= " WHERE id=@param1"
            strSP &= vbNewLine & "GO" & vbNewLine

            Return strSP
        End Function

        ''' <summary>
        ''' Tworzy komende delete
        ''' </summary>
        ''' <param name="TableName">Nazwa tabeli</param>
        ''' <returns>Full SQL</returns>
        ''' <remarks><history>2005-05-03</history></remarks>
        Public Function GetDeleteSP(ByVal TableName As String) As String
            Dim strSP As String = GetHeaderSP(ADONET.enStoredProcedureType.Delete, TableName)

            ' The delete header declares only "@param1 int", which this WHERE clause uses.
            strSP &= "DELETE FROM " & TableName & " WHERE id=@param1"
            strSP &= vbNewLine & "GO" & vbNewLine

            Return strSP
        End Function

        ''' <summary>
        ''' Zwraca naglowek stored procedure
        ''' </summary>
        ''' <param name="type">Typ S.P.</param>
        ''' <param name="TableName">Nazwa Tabeli</param>
        ''' <param name="Row">Wiersz bazowy</param>
        ''' <returns>Header SP</returns>
        ''' <remarks><history>2005-05-03</history></remarks>
        Private Function GetHeaderSP(ByVal type As ADONET.enStoredProcedureType, ByVal TableName As String, Optional ByVal Row As DataRow = Nothing) As String
            ' The procedure name is the table name plus a suffix for the operation type, for
            ' example T_update.
            Dim strSP As String = "CREATE PROCEDURE " & TableName
            Dim i As Integer

            Select Case type
                Case ADONET.enStoredProcedureType.Insert
                    strSP &= "_insert"
                Case ADONET.enStoredProcedureType.Update
                    strSP &= "_update"
                Case ADONET.enStoredProcedureType.Delete
                    strSP &= "_delete"
            End Select
            strSP &= vbNewLine

            Select Case type
                Case ADONET.enStoredProcedureType.Insert
                    ' For an insert, columns 1 to n-1 are declared, so column i gets @param i,
                    ' matching GetFieldValuesSP.
                    For i = 1 To Row.Table.Columns.Count - 1
                        strSP &= "@param" & i & " " & ConvertType(Row.Table.Columns(i).DataType.Name.ToString()) & ","
                    Next
                    ' Removes the trailing comma, so the row needs at least two columns.
                    strSP = strSP.Remove(strSP.Length - 1, 1)
                Case ADONET.enStoredProcedureType.Update
                    ' For an update, numbering starts at column 0 with i+1, so @param1 is the id
                    ' column and column i becomes @param(i+1), matching GetFieldNamesValuesSP with
                    ' Add=1.
                    For i = 0 To Row.Table.Columns.Count - 1
                        strSP &= "@param" & i + 1 & " " & ConvertType(Row.Table.Columns(i).DataType.Name.ToString()) & ","
                    Next
                    strSP = strSP.Remove(strSP.Length - 1, 1)
                Case ADONET.enStoredProcedureType.Delete
                    strSP &= "@param1 int"
            End Select
            strSP &= vbNewLine & "AS" & vbNewLine

            Return strSP
        End Function

        ''' <summary>
        ''' Maps a CLR type name to a SQL Server type: strings become nvarchar(100), decimals money
        ''' and dates smalldatetime, and unlisted names such as "Byte[]" come back unchanged.
        ''' </summary>
        Private Function ConvertType(ByVal SystemType As String) As String
            Select Case SystemType.ToUpper
                Case "STRING"
                    Return "nvarchar(100)"
                Case "INT32"
                    Return "int"
                Case "DECIMAL"
                    Return "money"
                Case "DATETIME"
                    Return "smalldatetime"
                Case "BOOLEAN"
                    Return "bit"
                Case "INT64"
                    Return "bigint"
                Case "INT16"
                    Return "smallint"
                Case "BYTE"
                    Return "tinyint"
                Case "DOUBLE"
                    Return "float"
                Case "SINGLE"
                    Return "real"
                Case "GUID"
                    Return "uniqueidentifier"
                Case Else
                    Return SystemType
            End Select


        End Function

        ''' <summary>
        ''' Zwraca liste nazw kolumn
        ''' </summary>
        ''' <param name="Row">Wiersz zrodlowy</param>
        ''' <param name="Separator">Separator list: default: ","</param>
        ''' <returns>String Lista nazw oddzielonych separator</returns>
        ''' <remarks><history>2005-05-01</history></remarks>
        Private Function GetFieldNamesSP(ByVal Row As DataRow, ByVal Separator As String) As String
            Dim strOutput As String = ""
            Dim i As Integer

            For i = 1 To Row.Table.Columns.Count - 1
                strOutput &= Row.Table.Columns(i).ColumnName & Separator
            Next
            strOutput = strOutput.Substring(0, strOutput.Length - Separator.Length)

            Return strOutput
        End Function

        ''' <summary>
        ''' Zwraca liste wartosci
        ''' </summary>
        ''' <param name="Row">Wiersz zrodlowy</param>
        ''' <param name="Separator">Separator list: default: ","</param>
        ''' <returns>String Lista wartosci jako nazwa param oddzielonych separator</returns>
        ''' <remarks><history>2005-05-01</history></remarks>
        Private Function GetFieldValuesSP(ByVal Row As DataRow, ByVal Separator As String) As String
            Dim strOutput As String = ""
            Dim i As Integer
            Dim Val As String

            For i = 1 To Row.Table.Columns.Count - 1
                ' A column at index 1 or later named ID, in any letter case, gets no placeholder;
                ' i is not renumbered, so the remaining placeholders keep their column-index
                ' numbers.
                If Row.Table.Columns(i).ColumnName.ToUpper() = "ID" Then Continue For
                Val = "@param" & i
                strOutput &= Val & Separator
            Next
            strOutput = strOutput.Substring(0, strOutput.Length - Separator.Length)

            Return strOutput
        End Function

        ''' <summary>
        ''' Zwraca liste nazw i wartosci dla Update: np. nazwa=wartosc
        ''' </summary>
        ''' <param name="Row">Wiersz zrodlowy</param>
        ''' <param name="Separator">Separator list: default: ","</param>
        ''' <param name="Add">Dodawanie wyzsze ni '1' np. gdy incrementacje powinnismy zaczac od 2</param>
        ''' <returns>String Lista nazw i wartosc oddzielonych separator</returns>
        ''' <remarks><history>2005-05-03</history></remarks>
        Private Function GetFieldNamesValuesSP(ByVal Row As DataRow, ByVal Separator As String, Optional ByVal Add As Integer = 0) As String
            Dim strOutput As String = ""
            Dim i As Integer
            Dim fName As String
            Dim fValue As String

            With Row
                For i = 1 To .Table.Columns.Count - 1
                    fName = .Table.Columns(i).ColumnName
                    ' Add offsets the numbering: with Add 0, column i maps to @param i, and with
                    ' Add 1, to @param(i+1).
                    fValue = "@param" & i + Add
                    strOutput &= fName & "=" & fValue & Separator
                Next
            End With
            strOutput = strOutput.Substring(0, strOutput.Length - Separator.Length)

            Return strOutput
        End Function
#End Region
    End Class
End Class
End Namespace
