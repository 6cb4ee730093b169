' IniFileReader: an INI file kept as XML (KadrySettings.xml, Kadrymenu.xml, side-panel and
' dictionary files). The format it reads and writes (UTF-8):
'
'   <?xml version="1.0" encoding="utf-8"?>
'   <sections>
'     <!--top-level comment 1-->            GetIniComments(Nothing): comments directly under the root
'     <!--top-level comment 2-->
'     <section name="main" count="2">       AllSections(): the name attributes; other attributes are
'       <!--section comment-->              read by GetCustomIniAttribute(section, "", attr)
'       <item key="1" value="" t="Plik" c="..." />   AllItemsInSection(): "key=value" strings;
'     </section>                                     GetIniValue(section, key) gives value, and
'   </sections>                                      GetCustomIniAttribute(section, key, attr) any
'                                                    other attribute of the item.
' Elements are matched by name ("section", "item"), so the root's name is free. Section and key
' names match case-insensitively unless the reader is made with CaseSensitive = True. Save writes
' the document to OutputFilename (by default the file that was read); a missing file reads as empty.
' Some callers also read these files as a DataSet (XMLMagicMenu, StructLogic, XmlMenu, frmXML): its
' "section" table then has the inferred section_Id as column 0 and the section's attributes after
' it in file order, so "name" must be a section's first attribute (Kadrymenu.xml: <section
' name="main" count="N"> with items <item id="1" t="text" C="command" i="imageIndex" p="parentId"/>,
' p="0" for top level, parents before their children, N the number of items).
Imports System.Collections.Specialized
Imports System.Xml

Namespace Common.Xml

    Public Class IniFileReader
        Private _doc As XmlDocument
        Private _caseSensitive As Boolean
        Private _outputFilename As String

        Public Sub New(ByVal FileName As String, Optional ByVal CaseSensitive As Boolean = False)
            _caseSensitive = CaseSensitive
            _outputFilename = FileName
            _doc = New XmlDocument
            If System.IO.File.Exists(FileName) Then
                _doc.Load(FileName)
            Else
                _doc.AppendChild(_doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
                _doc.AppendChild(_doc.CreateElement("sections"))
            End If
            If _doc.DocumentElement Is Nothing Then Throw New IniFileReaderNotInitializedException
        End Sub

        Public Property OutputFilename() As String
            Get
                Return _outputFilename
            End Get
            Set(ByVal value As String)
                _outputFilename = value
            End Set
        End Property

        Public Sub Save()
            _doc.Save(_outputFilename)
        End Sub

        Private Function Same(ByVal a As String, ByVal b As String) As Boolean
            Return String.Compare(a, b, Not _caseSensitive) = 0
        End Function

        Private Function FindSection(ByVal Section As String) As XmlElement
            For Each n As XmlNode In _doc.DocumentElement.ChildNodes
                If n.NodeType = XmlNodeType.Element AndAlso n.Name = "section" AndAlso Same(CType(n, XmlElement).GetAttribute("name"), Section) Then Return CType(n, XmlElement)
            Next
            Return Nothing
        End Function

        Private Function FindItem(ByVal Section As XmlElement, ByVal Key As String) As XmlElement
            If Section Is Nothing Then Return Nothing
            For Each n As XmlNode In Section.ChildNodes
                If n.NodeType = XmlNodeType.Element AndAlso n.Name = "item" AndAlso Same(CType(n, XmlElement).GetAttribute("key"), Key) Then Return CType(n, XmlElement)
            Next
            Return Nothing
        End Function

        ''' <summary>Value of the item, or "" when the section or key is missing.</summary>
        Public Function GetIniValue(ByVal Section As String, ByVal Key As String) As String
            Dim item As XmlElement = FindItem(FindSection(Section), Key)
            If item Is Nothing Then Return ""
            Return item.GetAttribute("value")
        End Function

        ''' <summary>Sets the value, adding the section and item as needed.</summary>
        Public Function SetIniValue(ByVal Section As String, ByVal Key As String, ByVal Value As String) As Boolean
            Dim sec As XmlElement = FindSection(Section)
            If sec Is Nothing Then
                sec = _doc.CreateElement("section")
                sec.SetAttribute("name", Section)
                _doc.DocumentElement.AppendChild(sec)
            End If
            Dim item As XmlElement = FindItem(sec, Key)
            If item Is Nothing Then
                item = _doc.CreateElement("item")
                item.SetAttribute("key", Key)
                sec.AppendChild(item)
            End If
            item.SetAttribute("value", If(Value, ""))
            Return True
        End Function

        ''' <summary>An attribute of an item, or of the section itself when Key is ""; Nothing when missing.</summary>
        Public Function GetCustomIniAttribute(ByVal Section As String, ByVal Key As String, ByVal AttributeName As String) As String
            Dim el As XmlElement = FindSection(Section)
            If el IsNot Nothing AndAlso Key <> "" Then el = FindItem(el, Key)
            If el Is Nothing OrElse Not el.HasAttribute(AttributeName) Then Return Nothing
            Return el.GetAttribute(AttributeName)
        End Function

        Public Function AllSections() As StringCollection
            Dim ret As New StringCollection
            For Each n As XmlNode In _doc.DocumentElement.ChildNodes
                If n.NodeType = XmlNodeType.Element AndAlso n.Name = "section" Then ret.Add(CType(n, XmlElement).GetAttribute("name"))
            Next
            Return ret
        End Function

        ''' <summary>"key=value" for each item, or Nothing when the section is missing.</summary>
        Public Function AllItemsInSection(ByVal Section As String) As StringCollection
            Dim sec As XmlElement = FindSection(Section)
            If sec Is Nothing Then Return Nothing
            Dim ret As New StringCollection
            For Each n As XmlNode In sec.ChildNodes
                If n.NodeType = XmlNodeType.Element AndAlso n.Name = "item" Then
                    ret.Add(CType(n, XmlElement).GetAttribute("key") & "=" & CType(n, XmlElement).GetAttribute("value"))
                End If
            Next
            Return ret
        End Function

        ''' <summary>Comments of the section, or of the root when Section is Nothing; empty when none.</summary>
        Public Function GetIniComments(ByVal Section As String) As StringCollection
            Dim ret As New StringCollection
            Dim parent As XmlNode = If(Section Is Nothing, CType(_doc.DocumentElement, XmlNode), FindSection(Section))
            If parent Is Nothing Then Return ret
            For Each n As XmlNode In parent.ChildNodes
                If n.NodeType = XmlNodeType.Comment Then ret.Add(n.Value.Trim())
            Next
            Return ret
        End Function
    End Class

End Namespace
