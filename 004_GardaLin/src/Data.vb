' Wraps one SQL Server database named at construction: the constructor builds a connection string
' from the shared settings, and ExecuteQuery and GetQuery each open their own short-lived
' connection with it, run one statement and close it again. Errors from either are shown to the
' user through DbError in a message box instead of being thrown, so callers get 0 or a DataTable
' back.
Imports Microsoft.VisualBasic
Public Class Data
    ''' <summary>
    ''' Field initializers run before the constructor body, so getConnectionString can already read
    ''' server and login from these settings.
    ''' </summary>
    Private _Sett As Common.structSettings = Common.GetSettings()
    Private _DatabaseName As String
    Private _ConnectionString As String
    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property


    Public Sub New(ByVal DatabaseName As String)
        _DatabaseName = DatabaseName
        Me.ConnectionString = getConnectionString(_DatabaseName)
    End Sub


    Private Function getConnectionString(ByVal dbName As String) As String
        ' Auth False selects Windows integrated security and True a SQL login with password;
        ' dbName becomes the initial catalog in both cases.
        Dim connectionString As String = "data source=" & _Sett.ServerName & ";"
        If Not _Sett.Auth Then
            connectionString += "integrated security=SSPI;" + _
            "initial catalog=" + dbName + ";" + _
            "persist security info=False;" + _
            "user id=" + _Sett.Login + ";" + _
            "packet size=4096"
        Else
            connectionString += "password=" + _Sett.Password + ";" + _
            "initial catalog=" + dbName + ";" + _
            "persist security info=True;" + _
            "user id=" + _Sett.Login + ";" + _
            "packet size=4096"
        End If
        Return connectionString
    End Function


    ''' <summary>
    ''' Wykonanie skryptu Sql
    ''' </summary>
    ''' <param name="SqlQuery">zapytanie sql</param>
    ''' <returns>liczba wierszy na ktorych wykonano zmiany</returns>
    Public Function ExecuteQuery(ByVal SqlQuery As String) As Integer
        Dim iAffectedRows As Integer
        Dim cnn As New SqlClient.SqlConnection(Me.ConnectionString)
        ' Open sits outside the Try, so a failed connection propagates as an exception instead of
        ' reaching DbError.
        cnn.Open()
        Dim cmd As New SqlClient.SqlCommand(SqlQuery, cnn)

        Try
            iAffectedRows = cmd.ExecuteNonQuery
        Catch ex As Exception
            DbError(ex.Message & vbCrLf & vbCrLf & "Sql source:" & vbCrLf & SqlQuery, "ExecuteQuery")
        Finally
            cmd.Dispose()
            cnn.Close()
            cnn.Dispose()
        End Try

        ' Stays 0 when the command failed, since the Catch only shows the message.
        Return iAffectedRows
    End Function


    Public Function GetQuery(ByVal Query As String) As DataTable
        Dim da As New SqlClient.SqlDataAdapter(Query, Me.ConnectionString)
        Dim dt As New DataTable
        Try
            da.SelectCommand.Connection.Open()
            da.Fill(dt)
        Catch ex As Exception
            DbError(ex.Message & vbCrLf & vbCrLf & "Sql source:" & vbCrLf & Query, "GetQuery")
        Finally
            da.SelectCommand.Connection.Close()
            da.Dispose()
        End Try

        Return dt
    End Function

    Private Shared Sub DbError(ByVal Msg As String, ByVal Source As String)
        MsgBox("Błąd: " & Msg & vbCrLf & "w: " & Source, MsgBoxStyle.Critical, "Błąd dostępu do danych")
    End Sub


End Class
