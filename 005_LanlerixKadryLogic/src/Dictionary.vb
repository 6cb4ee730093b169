' Wraps the XML dictionary in Kadrydictionary.xml, so each indexer lookup by name goes to the one
' dictionary named at construction.
Imports Lanlerix.Common.Xml
Public Class Dictionary
    Private _dict As Lanlerix.Common.Xml.Dictionary
    Private _NazwaSlownika As String
    Sub New(ByVal NazwaSlownika As String)

        _NazwaSlownika = NazwaSlownika
        _dict = New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
    End Sub
    Default ReadOnly Property item(ByVal Name As String) As String
        Get
            Return _dict.GetName(_NazwaSlownika, Name)
        End Get
    End Property
End Class
