Imports System.Xml
Imports System.Data.SqlClient

Namespace Global.Lanlerix.Defreports

    ''' <summary>One column of a user-defined report: caption, format (string, int, kwota), width and whether it is summed.</summary>
    Public Class defrepColumnFormat
        Public Title As String = ""
        Public fmt As String = "string"
        Public width As Integer = 100
        Public sum As Boolean = False
    End Class

    ''' <summary>
    ''' A user-defined report read from its XML file (defrep\*_report.xml):
    ''' &lt;report program="…" name="…" description="…" orientation="portrait|landscape"&gt;
    '''   &lt;database&gt;name&lt;/database&gt;… (none: every database)
    '''   &lt;title&gt;…&lt;/title&gt;…
    '''   &lt;headerfont name="…" size="…" bold="true"/&gt; &lt;font name="…" size="…"/&gt;
    '''   &lt;sql&gt;SELECT … WHERE x = @name&lt;/sql&gt; (each @name takes the print parameter "name")
    '''   &lt;column title="…" fmt="string|int|kwota" width="…" sum="true|false"/&gt;…
    ''' &lt;/report&gt;
    ''' </summary>
    Public Class DefReports
        ''' <summary>
        ''' Holds the report definition loaded once by the constructor; every property below reads
        ''' it again on each call, so changes made to Doc show at the next read.
        ''' </summary>
        Protected Doc As New XmlDocument

        Public Sub New(ByVal FileName As String)
            Doc.Load(FileName)
        End Sub

        Private Function Attr(ByVal Name As String, Optional ByVal DefaultValue As String = "") As String
            ' A missing attribute gives DefaultValue, but one that is present and empty gives "",
            ' not the default.
            Dim a As XmlAttribute = Doc.DocumentElement.Attributes(Name)
            If a Is Nothing Then Return DefaultValue
            Return a.Value
        End Function

        Public ReadOnly Property Name() As String
            Get
                Return Attr("name")
            End Get
        End Property

        Public ReadOnly Property Description() As String
            Get
                Return Attr("description")
            End Get
        End Property

        Public ReadOnly Property Program() As String
            Get
                Return Attr("program")
            End Get
        End Property

        Public ReadOnly Property OrientationPortrait() As Boolean
            Get
                ' Anything but "landscape" in any letter case, including a missing or misspelt
                ' value, gives portrait.
                Return Attr("orientation", "portrait").ToLower <> "landscape"
            End Get
        End Property

        ''' <summary>True where the report lists no database or lists this one.</summary>
        Public Function DatabaseAllowed(ByVal DatabaseName As String) As Boolean
            Dim l As XmlNodeList = Doc.DocumentElement.SelectNodes("database")
            If l.Count = 0 Then Return True
            For Each n As XmlNode In l
                ' Names are trimmed and compared without case, so "  KADRY " in the file matches a
                ' database named "kadry".
                If String.Compare(n.InnerText.Trim, DatabaseName, True) = 0 Then Return True
            Next
            Return False
        End Function

        Public ReadOnly Property Titles() As String()
            Get
                Dim l As XmlNodeList = Doc.DocumentElement.SelectNodes("title")
                ' With no title elements the upper bound is -1, which gives an empty array rather
                ' than Nothing.
                Dim t(l.Count - 1) As String
                For i As Integer = 0 To l.Count - 1
                    t(i) = l(i).InnerText
                Next
                Return t
            End Get
        End Property

        ''' <summary>
        ''' Each missing or empty attribute keeps its default: Times New Roman CE, size 10, and the
        ''' caller's Bold.
        ''' </summary>
        Private Function ReadFont(ByVal Node As String, ByVal Bold As Boolean) As Font
            Dim n As XmlElement = Doc.DocumentElement.SelectSingleNode(Node)
            Dim family As String = "Times New Roman CE", size As Single = 10
            If n IsNot Nothing Then
                If n.GetAttribute("name") <> "" Then family = n.GetAttribute("name")
                ' Val reads only the leading number, so size="9.5pt" gives 9.5.
                If n.GetAttribute("size") <> "" Then size = Val(n.GetAttribute("size"))
                ' A bold attribute overrides the caller's choice; any value other than "true"
                ' gives regular, so bold="false" on headerfont turns bold off.
                If n.GetAttribute("bold") <> "" Then Bold = (n.GetAttribute("bold").ToLower = "true")
            End If
            Return New Font(family, size, If(Bold, FontStyle.Bold, FontStyle.Regular))
        End Function

        Public ReadOnly Property HeaderFont() As Font
            Get
                Return ReadFont("headerfont", True)
            End Get
        End Property

        Public ReadOnly Property ReportFont() As Font
            Get
                Return ReadFont("font", False)
            End Get
        End Property

        Public ReadOnly Property ColsFormat() As Collection
            Get
                Dim c As New Collection
                ' Columns come back in document order, one defrepColumnFormat for each column
                ' element.
                For Each n As XmlElement In Doc.DocumentElement.SelectNodes("column")
                    Dim f As New defrepColumnFormat
                    f.Title = n.GetAttribute("title")
                    ' Lowercased so that "Kwota" and "kwota" name the same format; an empty fmt
                    ' keeps "string".
                    If n.GetAttribute("fmt") <> "" Then f.fmt = n.GetAttribute("fmt").ToLower
                    ' Val takes the leading digits, so width="120px" gives 120; a missing width
                    ' keeps 100.
                    If n.GetAttribute("width") <> "" Then f.width = CInt(Val(n.GetAttribute("width")))
                    ' A missing sum attribute reads as "", so only a value of "true" in any case
                    ' turns summing on.
                    f.sum = (n.GetAttribute("sum").ToLower = "true")
                    c.Add(f)
                Next
                Return c
            End Get
        End Property

        ''' <summary>Runs the report's query; each @name in it takes the print parameter of that name.</summary>
        Protected Function GetData(ByVal ConnectionString As String, ByVal Parameters As Object) As DataTable
            Dim sql As String = Doc.DocumentElement.SelectSingleNode("sql").InnerText
            Dim t As New DataTable
            Using conn As New SqlConnection(ConnectionString)
                Dim cmd As New SqlCommand(sql, conn)
                ' m.Value keeps the "@" and Groups(1) drops it, so "@rok" is looked up in
                ' Parameters as "rok".
                For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(sql, "@(\w+)")
                    ' A name used twice, as in "x = @rok OR y = @rok", gets only one SqlParameter,
                    ' added at its first match.
                    If Not cmd.Parameters.Contains(m.Value) Then
                        ' Parameters is late-bound here; with a PrintParameters, a missing key
                        ' returns the Nothing passed as default.
                        Dim v As Object = Parameters(m.Groups(1).Value, Nothing)
                        ' A missing print parameter is sent as DBNull, so the query runs with SQL
                        ' NULL in its place.
                        cmd.Parameters.AddWithValue(m.Value, IIf(v Is Nothing, DBNull.Value, v))
                    End If
                Next
                Dim da As New SqlDataAdapter(cmd)
                ' Fill opens the closed connection itself and closes it again; the Using block
                ' then disposes it.
                da.Fill(t)
            End Using
            Return t
        End Function
    End Class

End Namespace

Namespace Global.Lanlerix.Kadry.Logic

    ''' <summary>A user-defined report run on the current company's Kadry database.</summary>
    Public Class DefReportsKadry
        Inherits Lanlerix.Defreports.DefReports

        Public Sub New(ByVal FileName As String)
            MyBase.New(FileName)
        End Sub

        ''' <summary>
        ''' The base GetData is Protected, so this overload is the public way to run the report,
        ''' always against the connection built on the next line.
        ''' </summary>
        Public Overloads Function GetData(ByVal Parameters As Object) As DataTable
            ' The connection string comes from a BaseLogic built from the server and database
            ' names held in Zmienne at the time of the call.
            Dim b As New BaseLogic(Zmienne.DBServerName, Zmienne.DatabaseName)
            Return GetData(b.ConnectionString, Parameters)
        End Function
    End Class

End Namespace
