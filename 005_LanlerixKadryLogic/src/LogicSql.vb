Imports System.Data.SqlClient

''' <summary>
''' Queries with parameters, for the SQL written for this part (the given SQL goes through
''' Lanlerix.Common.ADONET as it always did). Errors are shown the way ADONET shows them.
''' </summary>
Friend Module LogicSql

    ''' <summary>
    ''' Each call opens its own connection and fills a fresh table; on any error the message is
    ''' shown and the table is returned as it stands, empty or partly filled, never Nothing.
    ''' </summary>
    Friend Function Query(ByVal ConnectionString As String, ByVal Sql As String, ByVal ParamArray Params() As SqlParameter) As DataTable
        Dim DT As New DataTable
        Try
            Using Conn As New SqlConnection(ConnectionString), Cmd As New SqlCommand(Sql, Conn)
                Cmd.Parameters.AddRange(Params)
                Conn.Open()
                Using DA As New SqlDataAdapter(Cmd)
                    DA.Fill(DT)
                End Using
                ' Clearing detaches the SqlParameter objects, since one parameter can belong to
                ' only one command's collection at a time.
                Cmd.Parameters.Clear()
            End Using
        Catch ex As Exception
            MsgBox("Błąd: " & ex.Message & vbNewLine & vbNewLine & "Sql source:" & vbNewLine & Sql, MsgBoxStyle.Exclamation, "ADO.NET")
        End Try
        Return DT
    End Function

    ''' <summary>
    ''' Returns the affected row count, or 0 after a shown error, so a failure looks the same as a
    ''' statement that touched no rows.
    ''' </summary>
    Friend Function Execute(ByVal ConnectionString As String, ByVal Sql As String, ByVal ParamArray Params() As SqlParameter) As Integer
        Try
            Using Conn As New SqlConnection(ConnectionString), Cmd As New SqlCommand(Sql, Conn)
                Cmd.Parameters.AddRange(Params)
                Conn.Open()
                Dim Ret As Integer = Cmd.ExecuteNonQuery()
                Cmd.Parameters.Clear()
                Return Ret
            End Using
        Catch ex As Exception
            MsgBox("Błąd: " & ex.Message & vbNewLine & vbNewLine & "Sql source:" & vbNewLine & Sql, MsgBoxStyle.Exclamation, "ADO.NET")
            Return 0
        End Try
    End Function

    Friend Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
        ' Nothing becomes DBNull.Value so the parameter is sent as SQL NULL rather than treated as
        ' not supplied.
        If Value Is Nothing Then Value = DBNull.Value
        Return New SqlParameter(Name, Value)
    End Function

End Module
