''' <summary>
''' Returns the folder of the executing assembly with a trailing backslash; for example,
''' "C:\App\x.exe" gives "C:\App\".
''' </summary>
Public Class MyApplication

    Shared Function CurrentDirectory() As String
        Dim rc As String
        Dim AS1 As System.Reflection.Assembly
        AS1 = Reflection.Assembly.GetExecutingAssembly
        Dim MyPath As String = AS1.Location
        MyPath = MyPath.Substring(0, MyPath.LastIndexOf("\") + 1)
        rc = MyPath
        Return rc
    End Function

End Class
