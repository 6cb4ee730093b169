' Looks up form definitions in an XML file loaded into a DataSet, parsing the file again on every
' call. A form is the row of the "section" table whose second column equals the form name. The
' header methods read other columns of that row, and GetItems returns its nested item rows.
Namespace Common.Xml

    ''' <summary>
    ''' Obsługa struktury logicznej w xml
    ''' </summary>
    Public Class StructLogic

        Private _XMLFileName As String
        Private _SectionName As String = "section"

        Public Sub New(ByVal XMLFileName As String)
            _XMLFileName = Lanlerix.Common.MyApplication.CurrentDirectory & XMLFileName
        End Sub

        Public Function GetCaption(ByVal FormName As String) As String
            Return GetHeaderItem(FormName, 2)
        End Function

        Public Function GetDatabaseName(ByVal FormName As String) As String
            Return GetHeaderItem(FormName, 3)
        End Function

        Public Function GetTyp(ByVal FormName As String) As Integer
            Return CInt(GetHeaderItem(FormName, 4))
        End Function

        Public Function GetKryteria(ByVal FormName As String) As Integer
            Return CInt(GetHeaderItem(FormName, 5))
        End Function
        Public Function GetItems(ByVal FormName As String) As DataRow()

            Dim xmlDS As DataSet = New DataSet
            Dim NumOfRows, i As Integer

            'read in the XML file first
            xmlDS.ReadXml(_XMLFileName)

            ' Rows.Count - 1 is the last index, so an empty table skips the loop.
            NumOfRows = xmlDS.Tables(_SectionName).Rows.Count - 1 'enumerate the contents of the parent table
            i = 0
            Dim kod As String

            For i = 0 To NumOfRows

                kod = xmlDS.Tables(_SectionName).Rows(i).Item(1).ToString
                If kod = FormName Then
                    ' ReadXml names the relation for nested item elements "section_item", which
                    ' links the form row to its item rows.
                    Return xmlDS.Tables(_SectionName).Rows(i).GetChildRows(_SectionName & "_item")
                End If

            Next
            Return Nothing
        End Function

        Public Function GetItem(ByVal FormName As String, ByVal Indeks As Integer) As DataRow
            Dim r() As DataRow = GetItems(FormName)
            ' Indeks is zero-based over the item rows in document order.
            Return r(Indeks)
        End Function

        Private Function GetHeaderItem(ByVal FormName As String, ByVal Index As Integer) As String
            Dim xmlDS As DataSet = New DataSet
            Dim NumOfRows, i As Integer

            'read in the XML file first
            xmlDS.ReadXml(_XMLFileName)


            NumOfRows = xmlDS.Tables(_SectionName).Rows.Count - 1 'enumerate the contents of the parent table
            i = 0
            Dim kod As String

            For i = 0 To NumOfRows

                kod = xmlDS.Tables(_SectionName).Rows(i).Item(1).ToString
                If kod = FormName Then
                    ' Index picks the column: 2 caption, 3 database name, 4 type, 5 criteria.
                    Return xmlDS.Tables(_SectionName).Rows(i).Item(Index).ToString
                End If

            Next
            ' An unknown form returns its own name, which GetCaption passes through as the
            ' caption.
            Return FormName
        End Function

    End Class
End Namespace
