' Reads key=value items from named sections of an XML file through an IniFileReader and reshapes
' them into a DataTable, a Hashtable or a SQL CASE expression. It also looks up names by ID and
' IDs by name, and writes changed or new names back. Reader methods split each item at '=' into an
' ID and a name. Writer methods save the file straight after each change, and new IDs come from
' MaxID. After Close, every method fails because the reader reference is gone.
Namespace Common.Xml

    Public Class Dictionary

        Private _xml As IniFileReader

        Public Sub New(ByVal XMLFileName As String)
            ' The file name is taken relative to the application's current directory, and this
            ' full path is also stored as OutputFilename, which the missing-dictionary message
            ' reports.
            XMLFileName = Lanlerix.Common.MyApplication.CurrentDirectory & XMLFileName
            _xml = New IniFileReader(XMLFileName, True)
            _xml.OutputFilename = XMLFileName
        End Sub

        Public Sub Close()
            ' Drops the reader, so any later call on this instance raises a
            ' NullReferenceException.
            _xml = Nothing
        End Sub

        ''' <summary>
        ''' Pobieranie datatable ze slownika
        ''' </summary>
        ''' <param name="DictionaryName">Nazwa slownika w XML</param>
        ''' <param name="IDTypeName">Typ danych dla kolumny ID</param>
        Public Function GetDictionaryTable(ByVal DictionaryName As String, Optional ByVal IDTypeName As String = "string") As DataTable
            Dim table As DataTable
            Dim values As Specialized.StringCollection
            Dim name As String
            Dim parts() As String
            Dim row As DataRow
            Dim col As DataColumn
            Dim idType As Type


            values = _xml.AllItemsInSection(DictionaryName)
            ' A section the reader cannot find comes back as Nothing; the user sees a critical
            ' message box and the caller gets Nothing instead of a table.
            If values Is Nothing Then
                MsgBox("Brak słownika: " & DictionaryName & " w: " & _xml.OutputFilename, MsgBoxStyle.Critical, "Błędy instalacji")
                Return Nothing
            End If

            table = New DataTable(DictionaryName)
            idType = GetType(String)
            ' Only "string", "int16", "int64" and "long" are recognised, case-sensitively; any
            ' other name, such as "int32", leaves the ID column typed as String.
            Select Case IDTypeName
                Case "string" : idType = GetType(String)
                Case "int16" : idType = GetType(Short)
                Case "int64", "long" : idType = GetType(Long)
            End Select
            table.Columns.Add(New DataColumn("ID", idType))
            col = New DataColumn("name", GetType(String))
            ' Names longer than 500 characters make the row assignment below throw.
            col.MaxLength = 500
            table.Columns.Add(col)
            For Each name In values

                parts = name.Split("="c)
                row = table.NewRow()
                ' The text ID is converted by the DataRow to the column type, e.g. item "3=Open"
                ' with IDTypeName "int16" gives ID 3 as a Short and name "Open"; a non-numeric ID
                ' in a numeric column throws.
                row(0) = parts(0)
                row(1) = parts(1)
                table.Rows.Add(row)
            Next
            Return table
        End Function


        Public Function GetHashTable(ByVal DictionaryName As String) As Hashtable
            Dim values As Specialized.StringCollection
            Dim ret As Hashtable
            Dim name As String
            Dim parts() As String


            values = _xml.AllItemsInSection(DictionaryName)
            If values Is Nothing Then
                Return Nothing
            End If
            ret = New Hashtable(values.Count)
            For Each name In values
                parts = name.Split("="c)

                ' Hashtable.Add throws on a repeated key, so each ID may appear only once in the
                ' section.
                ret.Add(parts(0), parts(1))
            Next
            Return ret
        End Function

        ''' <summary>
        ''' Pobieranie Case w sql-u dla danego słownika
        ''' </summary>
        ''' <param name="DictionaryName">Nazwa slownika w XML</param>
        ''' <param name="ForFieldName">Nazwa pola w tabeli ktora ma byc ozamieniona na słownika</param>
        Public Function GetCaseString(ByVal DictionaryName As String, ByVal ForFieldName As String) As String
            Dim values As Specialized.StringCollection
            Dim ret As String
            Dim name As String
            Dim parts() As String


            values = _xml.AllItemsInSection(DictionaryName)
            ret = "CASE " & ForFieldName & " "
            For Each name In values
                parts = name.Split("="c)

                ' IDs go in as bare SQL literals while names are quoted with embedded apostrophes
                ' doubled, e.g. field "status" with items "1=Open" and "2=O'Neil" gives "CASE
                ' status WHEN 1 THEN 'Open' WHEN 2 THEN 'O''Neil'  END".
                ret = ret & "WHEN " & parts(0) & " THEN '" & parts(1).Replace("'", "''") & "' "
            Next
            ret = ret & " END"
            Return ret
        End Function

        Public Function GetName(ByVal DictionaryName As String, ByVal ID As String) As String

            Return _xml.GetIniValue(DictionaryName, ID)
        End Function

        Public Function GetId(ByVal DictionaryName As String, ByVal Name As String) As Integer
            Dim values As Specialized.StringCollection
            Dim value As String

            values = _xml.AllItemsInSection(DictionaryName)
            For Each value In values
                ' Compares the whole text after the first '=' with Name, exactly and
                ' case-sensitively; the first match wins, and its ID is converted to Integer.
                If value.Substring(value.IndexOf("=") + 1) = Name Then
                    Return CInt(value.Substring(0, value.IndexOf("=")))
                End If
            Next
            Return CInt("")
        End Function
        Public Function ChangeName(ByVal DictionaryName As String, ByVal ID As String, ByVal NewValue As String) As Boolean
            Dim ret As Boolean
            ret = _xml.SetIniValue(DictionaryName, ID, NewValue)
            ' The file is saved whether or not SetIniValue reported success.
            _xml.Save()
            Return ret
        End Function

        Public Function AddName(ByVal DictionaryName As String, ByVal NewValue As String) As Boolean
            Dim ret As Boolean
            ' The new ID is one more than the highest ID in the section, e.g. a highest item "7=x" gives "8".
            ret = _xml.SetIniValue(DictionaryName, CStr(MaxID(DictionaryName) + 1), NewValue)
            _xml.Save()
            Return ret
        End Function

        Private Function MaxID(ByVal DictionaryName As String) As Integer
            Dim values As Specialized.StringCollection
            Dim value As String
            Dim id As Integer
            values = _xml.AllItemsInSection(DictionaryName)
            ' An empty section gives 0; every ID must be numeric or the parse throws.
            MaxID = 0
            For Each value In values
                id = CInt(value.Substring(0, value.IndexOf("=")))
                If id > MaxID Then MaxID = id
            Next

        End Function
    End Class
End Namespace
