''' <summary>
''' Returns the folder of the running assembly, cut after its last backslash so the trailing
''' separator is kept.
''' </summary>
Public Class MyApplication

    Public Shared Function CurrentDirectory() As String
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly

        Dim ap As String
        ap = asm.Location
        ap = ap.Substring(0, ap.LastIndexOf("\") + 1)
        CurrentDirectory = ap
    End Function

End Class
