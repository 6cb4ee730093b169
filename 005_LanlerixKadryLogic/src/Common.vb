Imports Lanlerix.Common
Public Class Common : Inherits BaseLogic
    ' Logic.Common hides the Lanlerix.Common namespace inside this project; these keep Common.ADONET and Common.Formating working.
    Public Class ADONET : Inherits Lanlerix.Common.ADONET : End Class
    Public Class Formating : Inherits Lanlerix.Common.Formating : End Class
    Sub New(ByVal Server As String, ByVal DatabaseName As String)
        MyBase.New(Server, DatabaseName)
    End Sub

    Sub New(ByVal ConnectionString As String)
        MyBase.New(ConnectionString)
    End Sub

    Sub New()
        MyBase.New(Zmienne.DBServerName, Zmienne.DatabaseName)
    End Sub

    ''' <summary>
    ''' In VB, Nothing compares equal to "", so an unset export directory also falls back to
    ''' "export" (and the system's separator) under the current directory. A configured directory is returned as it is.
    ''' </summary>
    ''' <summary>The folder of the document templates (the firm's settings).</summary>
    Function GetDocumentTemplatesPath() As String
        Return (New Kadry).DocTemplatePath()
    End Function

    Function GetExportPath() As String
        Dim Kad As New Kadry
        Dim ExportHome As String = Kad.ExportDirectory()
        Dim CurrentDir As String
        If ExportHome = "" Then : CurrentDir = MyApplication.CurrentDirectory() & "export" & System.IO.Path.DirectorySeparatorChar
        Else : CurrentDir = ExportHome
        End If
        ' A new installation has no export folder yet.
        If Not System.IO.Directory.Exists(CurrentDir) Then System.IO.Directory.CreateDirectory(CurrentDir)
        Return CurrentDir
    End Function

End Class
