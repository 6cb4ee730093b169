' Stand-in for SQL-DMO, the SQL Server management COM library (namespace SQLDMO), which is not to
' be had here. Only the members the program calls; the work is done through System.Data.SqlClient
' against the server named (the database stand-in on these machines). Collections are 1-based, as
' in SQL-DMO.
Imports System.Data.SqlClient

Namespace SQLDMO

    Public Enum SQLDMO_LOGIN_TYPE
        SQLDMOLogin_NTUser = 0
        SQLDMOLogin_NTGroup = 1
        SQLDMOLogin_Standard = 2
    End Enum

    ''' <summary>
    ''' Server names found, 1-based.
    ''' </summary>
    Public Class NameList
        Private ReadOnly _names As New List(Of String)
        Friend Sub Add(ByVal name As String)
            _names.Add(name)
        End Sub
        Public ReadOnly Property Count() As Integer
            Get
                Return _names.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As String
            Get
                Return _names(index - 1)
            End Get
        End Property
    End Class

    Public Class RegisteredServer
        Public Name As String
    End Class

    Public Class RegisteredServers
        Friend ReadOnly List As New List(Of RegisteredServer)
        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As RegisteredServer
            Get
                Return List(index - 1)
            End Get
        End Property
    End Class

    Public Class ServerGroup
        Public ReadOnly RegisteredServers As New RegisteredServers
    End Class

    Public Class ServerGroups
        Friend ReadOnly List As New List(Of ServerGroup)
        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As ServerGroup
            Get
                Return List(index - 1)
            End Get
        End Property
    End Class

    Public Class Application
        Public UseCurrentUserServerGroups As Boolean
        ''' <summary>
        ''' No Enterprise Manager registrations exist here, so there are no server groups.
        ''' </summary>
        Public ReadOnly ServerGroups As New ServerGroups

        ''' <summary>
        ''' There is no network browse here: the one server known is the one the program's
        ''' settings name (HKLM\SOFTWARE\Calritix, ServerName), if set.
        ''' </summary>
        Public Function ListAvailableSQLServers() As NameList
            Dim rc As New NameList
            Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Calritix", False)
            If key IsNot Nothing Then
                Dim name As String = CStr(key.GetValue("ServerName", ""))
                If name <> "" Then rc.Add(name)
                key.Close()
            End If
            Return rc
        End Function
    End Class

    Public Class Table
        Public Name As String
        ''' <summary>
        ''' Only user tables (sysobjects xtype 'U') are listed, so none is a system object.
        ''' </summary>
        Public SystemObject As Boolean = False
    End Class

    Public Class Tables
        Friend ReadOnly List As New List(Of Table)
        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As Table
            Get
                Return List(index - 1)
            End Get
        End Property
    End Class

    Public Class Database
        Private ReadOnly _server As SQLServerClass
        Private _tables As Tables
        Public ReadOnly Name As String
        Friend Sub New(ByVal server As SQLServerClass, ByVal name As String)
            _server = server
            Me.Name = name
        End Sub
        ''' <summary>
        ''' Read from the database on first use.
        ''' </summary>
        Public ReadOnly Property Tables() As Tables
            Get
                If _tables Is Nothing Then
                    _tables = New Tables
                    For Each n As String In _server.Query(Name, "select name from sysobjects where xtype='U' order by name")
                        Dim t As New Table
                        t.Name = n
                        _tables.List.Add(t)
                    Next
                End If
                Return _tables
            End Get
        End Property
    End Class

    Public Class Databases
        Friend ReadOnly List As New List(Of Database)
        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As Database
            Get
                Return List(index - 1)
            End Get
        End Property
    End Class

    Public Interface SQLServer
        Property LoginSecure() As Boolean
        Sub Connect(ByVal ServerName As String, ByVal Login As String, ByVal Password As String)
        ReadOnly Property Databases() As Databases
        Sub Close()
    End Interface

    Public Class SQLServerClass
        Implements SQLServer

        Private _loginSecure As Boolean
        Private _connectionString As String = Nothing
        Private _databases As Databases

        Public Property LoginSecure() As Boolean Implements SQLServer.LoginSecure
            Get
                Return _loginSecure
            End Get
            Set(ByVal value As Boolean)
                _loginSecure = value
            End Set
        End Property

        ''' <summary>
        ''' Opens and closes one connection to master; a failure throws, as SQL-DMO does.
        ''' </summary>
        Public Sub Connect(ByVal ServerName As String, ByVal Login As String, ByVal Password As String) Implements SQLServer.Connect
            Dim b As New SqlConnectionStringBuilder
            b.DataSource = ServerName
            b.InitialCatalog = "master"
            If _loginSecure Then
                b.IntegratedSecurity = True
            Else
                b.UserID = Login
                b.Password = Password
            End If
            Using cn As New SqlConnection(b.ConnectionString)
                cn.Open()
            End Using
            _connectionString = b.ConnectionString
            _databases = Nothing
        End Sub

        ''' <summary>
        ''' The server's databases, read on first use after Connect.
        ''' </summary>
        Public ReadOnly Property Databases() As Databases Implements SQLServer.Databases
            Get
                If _connectionString Is Nothing Then Throw New InvalidOperationException("SQLServer: not connected")
                If _databases Is Nothing Then
                    _databases = New Databases
                    For Each n As String In Query("master", "select name from sysdatabases order by name")
                        _databases.List.Add(New Database(Me, n))
                    Next
                End If
                Return _databases
            End Get
        End Property

        Public Sub Close() Implements SQLServer.Close
            _connectionString = Nothing
            _databases = Nothing
        End Sub

        ''' <summary>
        ''' First column of each row of sql, run in database dbName.
        ''' </summary>
        Friend Function Query(ByVal dbName As String, ByVal sql As String) As List(Of String)
            Dim rc As New List(Of String)
            Using cn As New SqlConnection(_connectionString)
                cn.Open()
                cn.ChangeDatabase(dbName)
                Using cmd As New SqlCommand(sql, cn)
                    Using rd As SqlDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            rc.Add(CStr(rd(0)).Trim())
                        End While
                    End Using
                End Using
            End Using
            Return rc
        End Function
    End Class

End Namespace

Namespace Microsoft.SqlServer.Management.Smo

    ''' <summary>
    ''' Stand-in for the one SMO call the program makes (server browse), through
    ''' SqlDataSourceEnumerator; a platform without it gives an empty list.
    ''' </summary>
    Public Class SmoApplication
        Public Shared Function EnumAvailableSqlServers(ByVal localOnly As Boolean) As DataTable
            Dim rc As New DataTable
            rc.Columns.Add("Name", GetType(String))
            Dim found As DataTable
            Try
                found = System.Data.Sql.SqlDataSourceEnumerator.Instance.GetDataSources()
            Catch ex As Exception
                Return rc
            End Try
            For Each r As DataRow In found.Rows
                Dim name As String = CStr(r("ServerName"))
                Dim inst As String = If(IsDBNull(r("InstanceName")), "", CStr(r("InstanceName")))
                If inst <> "" Then name &= "\" & inst
                rc.Rows.Add(name)
            Next
            Return rc
        End Function
    End Class

End Namespace
