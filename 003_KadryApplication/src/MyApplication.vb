' Returns the folder of the running assembly's file, including the trailing backslash, by cutting
' Location after its last backslash.
Option Explicit On

Public Class MyApplication

    Public Shared Function CurrentDirectory() As String
        Dim app As Reflection.Assembly

        app = Reflection.Assembly.GetExecutingAssembly

        Dim output As String

        output = app.Location
        output = output.Substring(0, output.LastIndexOf("\") + 1)

        Return output
    End Function

End Class
