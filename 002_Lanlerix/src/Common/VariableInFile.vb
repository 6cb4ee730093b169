' ------------------------------------------------------------------------------
' Dla .XML
' Napywa -> Lanlerix.Common.Xml.VariableInFile XML = New Lanlerix.Common.Xml.VariableInFile("User.XML")
' XML.GetVariable("kategoria", "nazwa_varki") -> zwraca np. imie Uzytkownika - o nazwie nazwa_varki, w kategoria.
' XML.SetVariable("kategoria", "nazwa_varki", wartosc) -> ustaw wartosc dla nazwa_varki
' XML.Close
' -------------------------------------------------------------------------------
Imports Lanlerix.Xml


Namespace Common
    Namespace Xml
        ' Klasa sluzy do pobierania danych z plikow
        ' INI, XML.
        ' Obsluguje pobieranie zmiennych.
        Public Class VariableInFile
            Dim _xml As IniFileReader

            Sub New(ByVal XMLFileName As String)
                ' The directory and file name are joined with no separator added.
                _xml = New IniFileReader(MyApplication.CurrentDirectory() & XMLFileName)
                _xml.OutputFilename = XMLFileName
            End Sub

            Sub Close()
                ' Any later call on this object throws NullReferenceException.
                _xml = Nothing
            End Sub

            Function GetVariable(ByVal Category As String, ByVal Name As String, Optional ByVal DefaultValue As String = "") As String
                Dim w As String = _xml.GetIniValue(Category, Name)
                ' A stored empty value and a missing one both give DefaultValue.
                If w = "" Then Return DefaultValue
                Return w
            End Function

            Sub SetVariable(ByVal Category As String, ByVal Name As String, ByVal Value As String)
                _xml.SetIniValue(Category, Name, Value)
                ' Every single set writes the file.
                _xml.Save()
            End Sub
        End Class
    End Namespace
End Namespace
