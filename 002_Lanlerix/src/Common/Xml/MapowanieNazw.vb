' Translates field and table names through the "fields" and "tables" sections of an XML file read
' by IniFileReader. Keys are looked up in lower case, and a default is returned when no mapping is
' stored.
Namespace Common.Xml

    Public Class MapowanieNazw
        Private _xml As IniFileReader

        Public Sub New(ByVal XMLFileName As String)
            _xml = New IniFileReader(Lanlerix.Common.MyApplication.CurrentDirectory & XMLFileName, True)
        End Sub
        Sub New()
            Me.New("Mapowanie.xml")

        End Sub

        Public Sub Close()
            _xml = Nothing
        End Sub

        Public Function GetFriendlyName(ByVal Name As String) As String
            Dim ret As String

            ret = _xml.GetIniValue("fields", Name.ToLower)
            ' An empty result yields the name capitalised, e.g. "CUSTOMER" becomes "Customer".
            If ret = "" Then Return Name.ToUpper.Substring(0, 1) & Name.ToLower.Substring(1)
            Return ret
        End Function

        ''' <summary>
        ''' Pobranie nazy prawdziwej tabeli
        ''' </summary>
        ''' <param name="VirtualName">Nazwa wirtualna</param>
        ''' <returns>Zmapowana prawdziwa nazwa</returns>
        ''' <remarks>Jesli nie ma takiego mapowania to zwraca ta sama nazwe</remarks>
        Public Function GetTableName(ByVal VirtualName As String) As String
            Dim ret As String

            ret = _xml.GetIniValue("tables", VirtualName.ToLower)
            ' Unmapped table names come back unchanged, with their original casing.
            If ret = "" Then Return VirtualName
            Return ret
        End Function
    End Class
End Namespace
