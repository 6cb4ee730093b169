' Returns the folder of the executing assembly's file, with a trailing backslash, for locating
' neighbouring files.
Imports System.Reflection
Namespace Common
Public Class MyApplication
    Public Shared Function CurrentDirectory() As String
        Dim Ass As Assembly
        Ass = Assembly.GetExecutingAssembly()
        Dim Pth As String = Ass.Location
        Pth = Pth.Substring(0, Pth.LastIndexOf("\") + 1)
        Return Pth
    End Function
End Class
End Namespace
