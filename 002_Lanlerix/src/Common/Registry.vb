' Reads and writes string values in subkeys under HKEY_LOCAL_MACHINE, creating a subkey when it is
' absent. The read opens the section read-only and falls back to the caller's default. The write
' opens it writable and creates it first if needed. Both close their handle in a Finally block, so
' no path leaves a key open.
Imports Microsoft.Win32

Namespace Common
    Public Class Registry

        Public Shared Function GetLocalMachineKeyValue(ByVal SectionName As String, _
                                                       ByVal KeyName As String, _
                                                       ByVal DefaultValue As String) As Object


            'wyszukuje szukany klucz 
            Dim rkAppKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SectionName, False)
            ' The Finally below runs on both Return paths, so the handle is released even when the
            ' default is returned early.
            Try
                'nie ma więc twórz klucz
                If rkAppKey Is Nothing Then

                    ' The missing section is created for later calls when rights allow, but this read
                    ' still answers DefaultValue.
                    Try
                        ' The empty Using disposes the new handle at once. Only the key's
                        ' existence matters here, and access errors are swallowed so that a
                        ' non-elevated read still answers the default.
                        Using rkNewKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(SectionName)
                        End Using
                    Catch ex As UnauthorizedAccessException
                    Catch ex As System.Security.SecurityException
                    End Try
                    Return DefaultValue
                Else
                    ' When the section exists but KeyName does not, GetValue returns DefaultValue.
                    ' Because the result is Object, a non-string value such as a DWORD comes back
                    ' in its registry type.
                    Return rkAppKey.GetValue(KeyName, DefaultValue)
                End If
            Finally
                If rkAppKey IsNot Nothing Then rkAppKey.Close()
            End Try
        End Function

        ''' <summary>
        ''' Unlike the read, this method catches nothing, so a failure to create or open the section
        ''' for writing reaches the caller.
        ''' </summary>
        Public Shared Sub SetLocalMachineKeyValue(ByVal SectionName As String, _
                                             ByVal KeyName As String, _
                                             ByVal Value As String)

            'wyszukuje szukany klucz 
            Dim rkAppKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SectionName, True)
            Try
                'nie ma więc twórz klucz
                If rkAppKey Is Nothing Then

                    ' The created handle is discarded and the section is reopened writable, so the
                    ' Finally closes exactly one handle.
                    Using rkNewKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(SectionName)
                    End Using
                    'konfigurując klucze ma być ustawienie trwałe
                    rkAppKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SectionName, True)
                    rkAppKey.SetValue(KeyName, Value)

                Else
                    'ustaw klucze
                    rkAppKey.SetValue(KeyName, Value)
                End If
            Finally
                If rkAppKey IsNot Nothing Then rkAppKey.Close()
            End Try
        End Sub

    End Class

End Namespace
