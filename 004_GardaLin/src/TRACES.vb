''' <summary>
''' Static pass-through tracing that forwards messages to an external trace object set by
''' InitExternal, prefixing every key or source with "GardaLin: ". Calls on that Object are
''' late-bound, so it must expose InternalTrace and TraceError; before InitExternal, every call
''' returns without effect. TraceProcStart, TraceProcEnd and Trace pass level steps 1, -1 and 0.
''' Init, Update_Begin and Update_End do nothing.
''' </summary>
Public Class TRACES

    Private Shared _MainTrace As Object = Nothing

    Public Shared Sub InitExternal(ByRef sTraceMain As Object)
        _MainTrace = sTraceMain
    End Sub

    Public Shared Sub TraceProcStart(ByVal msg As String)
        InternalTrace(msg, 1)
    End Sub
    Public Shared Sub TraceProcEnd(ByVal msg As String)
        InternalTrace(msg, -1)
    End Sub
    Public Shared Sub Trace(ByVal msg As String)
        InternalTrace(msg, 0)
    End Sub
    Public Shared Sub TraceError(ByVal source As String, ByVal msg As String, ByRef ex As Exception)
        If IsNothing(_MainTrace) Then Return
        _MainTrace.TraceError("GardaLin: " & source, msg, ex)
    End Sub

    Private Shared Sub InternalTrace(ByVal key As String, ByVal levelStep As Integer)
        If IsNothing(_MainTrace) Then Return
        _MainTrace.InternalTrace("GardaLin: " & key, levelStep)
    End Sub

    Public Shared Sub Init(ByVal progName As DbManager.enProgram, ByVal filePath As String)

    End Sub

    Public Shared Sub Update_Begin(ByVal msg As String)
    End Sub

    Public Shared Sub Update_End(ByVal msg As String)
    End Sub
End Class
