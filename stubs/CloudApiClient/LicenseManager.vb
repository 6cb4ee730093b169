' Stand-in for CloudApiClient.LicenseManager, the client of the licence server, which cannot be
' reached here. It ALWAYS refuses: IsProgramLicensed gives False, so the program's own licence
' check (cLicencjonowanie) decides alone. Only the members the program calls.

Public Class LicenseManager

    Private ReadOnly _programName As String
    Private ReadOnly _version As String

    Public Sub New(ByVal programName As String, ByVal version As String)
        _programName = programName
        _version = version
    End Sub

    ''' <summary>
    ''' Always False, with no licence data in details.
    ''' </summary>
    Public Function IsProgramLicensed(ByVal details As Dictionary(Of String, String)) As Boolean
        If details IsNot Nothing Then details.Clear()
        Return False
    End Function

    ''' <summary>
    ''' There is no licence server to ask: says so and asks the caller for no re-check.
    ''' </summary>
    Public Sub ShowLicenseDialog(ByRef refresh As Boolean)
        refresh = False
        MsgBox("Serwer licencji jest niedostępny (" & _programName & " " & _version & ").", MsgBoxStyle.Information, "Licencja")
    End Sub

    ''' <summary>
    ''' Called only after IsProgramLicensed gave True, which never happens here.
    ''' </summary>
    Public Sub ShowWelcomeMessage()
    End Sub

End Class
