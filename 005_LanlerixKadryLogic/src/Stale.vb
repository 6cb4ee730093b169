' Holds the XML file names used by the Kadry logic, plus BaseLogic, from which the other logic
' classes take their connection string. BaseLogic either builds that string from a server and
' database name using the Zmienne credentials, or takes a ready one, and exposes it read-only.
Imports VB = Microsoft.VisualBasic
Friend Module Stale
    Public Const XmlSettingsFileName = "KadrySettings.xml"
    Public Const XmlPrintFileName As String = "Kadryprints.xml"
    Public Const XmlReportsFileName As String = "Kadryreports.xml"
    ''' <summary>
    ''' Dictionary passes this same file name as its own literal rather than using this constant, so
    ''' changing one does not change the other.
    ''' </summary>
    Public Const XmlDictionaryFileName As String = "Kadrydictionary.xml"
    Public Const XmlDictionaryZUSFileName As String = "Kadrydictionaryzus.xml"
    Public Const XmlDictionaryZUS2FileName As String = "Kadrydictionaryzus2.xml"
    Public Const XmlFinanseFileName As String = "Kadryfinanse.xml"
    Public Const XmlMapowanieFileName As String = "mapowanie.xml"
    Public Const XmlKreatorDescriptionFileName As String = "Kadrykreatordescription.xml"
    Public Const XmlKreatorCHooseFileName As String = "Kadrykreatorchoose.xml"
    Public Const XmlSeealsoFileName As String = "Kadryseealso.xml"
    Public Const XmlPrzewodnikFileName As String = "Kadrytaskmenu.xml"
End Module

Public Class BaseLogic
    Dim mConnectionString As String
    Public Sub New(ByVal Server As String, ByVal DatabaseName As String)
        ' Any non-zero Zmienne.Authorization is passed as True; login and password come from
        ' Zmienne in both cases.
        mConnectionString = Lanlerix.Common.ADONET.BuildConnection(Server, DatabaseName, Zmienne.Authorization <> 0, Zmienne.Login, Zmienne.Password)
    End Sub
    Public Sub New(ByVal ConnectionString As String)
        mConnectionString = ConnectionString
    End Sub
    ReadOnly Property ConnectionString() As String
        Get
            Return mConnectionString
        End Get
    End Property
End Class
