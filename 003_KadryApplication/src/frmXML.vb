' Views and edits one XML file from the application directory, which is read through IniFileReader
' as sections of key=value items with comments and custom attributes. Init, run on "show", builds
' the list columns from the "headers" section and a tree of sections grouped under root nodes
' named in the file's first comment, then shows the first section. Selecting a leaf node changes
' _CurrentSection and ShowSection refills the list. CommandClick adds or changes a value in the
' current section through the Dictionary class and then redisplays it. The file name alone decides
' which commands GetAllowCommand allows and what a double-click does.
Imports Lanlerix.Controls
Imports Lanlerix.Common
Imports Lanlerix.Common.Xml

Imports System.Xml
Imports System.Collections.Specialized

Public Class frmXML
    Inherits KadryApplication.Controls.BaseForm

    ''' <summary>
    ''' A bare file name that is compared case-insensitively with known names and appended to
    ''' MyApplication.CurrentDirectory to form the full path.
    ''' </summary>
    Private _XmlFileName As String
    ''' <summary>
    ''' Nothing until Init or a leaf selection sets it; CommandClick writes to whichever section it
    ''' names.
    ''' </summary>
    Private _CurrentSection As String

    Public Sub New(ByVal XMLFileName As String, ByVal Caption As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        _XmlFileName = XMLFileName
        Me.Text = Caption
        Me.lblKryteria.Text = Caption
    End Sub

    ''' <summary>
    ''' DICTIONARY.XML allows add and edit, SETTINGS.XML allows edit only, and FINANSE, PRINTS and
    ''' REPORTS allow nothing. Any other file name falls through without a Return, so the property
    ''' yields False.
    ''' </summary>
    Default Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Stale.Allow) As Boolean
        Get
            Select Case _XmlFileName.ToUpper
                Case "DICTIONARY.XML"
                    Select Case Operation
                        Case Stale.Allow.Add, Stale.Allow.Edit
                            Return True
                        Case Else
                            Return False
                    End Select
                Case "FINANSE.XML"
                    Return False
                Case "PRINTS.XML", "REPORTS.XML"
                    Return False
                Case "SETTINGS.XML"
                    Select Case Operation
                        Case Stale.Allow.Edit
                            Return True
                        Case Else
                            Return False
                    End Select
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The base handler runs first, then Cancel is forced True for the caller. An empty or
    ''' cancelled input leaves by Exit Sub, which also skips the redisplay at the end.
    ''' </summary>
    Public Overrides Sub CommandClick(ByVal Command As Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        MyBase.CommandClick(Command, OptionalParameter, Cancel)
        Cancel = True
        Dim Name As String
        Select Case Command
            Case Stale.CommandType.Add
                Dim NewValue As String = InputBox("Wprowadź nową wartość:", "Słowniki", "")
                NewValue = NewValue.Trim
                If NewValue = "" Then Exit Sub
                ' The dictionary is opened per command and closed right after the single write.
                With New Lanlerix.Common.Xml.Dictionary(_XmlFileName)
                    .AddName(_CurrentSection, NewValue)
                    .Close()
                End With
            Case Stale.CommandType.Edit
                ' With no selected item, SelectedItems(0) throws, and the catch shows a message
                ' instead.
                Try
                    Name = ListView1.SelectedItems(0).Text
                Catch
                    MsgBox("Nie zaznaczyłeś żadnego elementu", MsgBoxStyle.Critical)
                    Cancel = True
                    Exit Sub
                End Try
                ' For REPORTS.XML an edit changes nothing and only redisplays the section.
                If _XmlFileName.ToUpper = "REPORTS.XML" Then
                Else
                    ' The value shown in column 1 has been formatted by fmt, so it is unformatted
                    ' before being offered and again after input, so only the raw value is stored.
                    Dim NewValue As String = InputBox("Wprowadź nową wartość dla elementu:" & Name, "Słowniki", DeleteFmt(Me.ListView1.SelectedItems(0).SubItems(1).Text))
                    NewValue = DeleteFmt(NewValue)
                    If NewValue = "" Then Exit Sub
                    With New Lanlerix.Common.Xml.Dictionary(_XmlFileName)
                        .ChangeName(_CurrentSection, Name, NewValue)
                        .Close()
                    End With
                    Select Case _XmlFileName.ToUpper
                        Case "SETTINGS.XML"
                            Select Case Name
                                Case "wydruki.bez.ramek"
                                Case "wydruki.bez.wypelnien"
                            End Select
                    End Select
                End If
        End Select
        ' The list is reloaded from the file after each completed command.
        ShowSection(Me._CurrentSection)
    End Sub

    ''' <summary>
    ''' Only "show" builds the form; "refresh" is accepted but does nothing.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show"
                Me.Init()
            Case "refresh"
        End Select
    End Sub

    Private Sub Init()
        ' Position records the last stage reached; any exception is caught and only that stage
        ' name is shown, leaving the form partly built.
        Dim Position As String = "start"
        Try
            Dim FullXMLFileName As String = MyApplication.CurrentDirectory & Me._XmlFileName
            Dim oIniFileReader As Lanlerix.Common.Xml.IniFileReader = New Lanlerix.Common.Xml.IniFileReader(FullXMLFileName)
            Dim oStrColl As StringCollection
            Dim Kolumn As ColumnHeader
            Dim XColl() As String
            Dim DataSet As DataSet
            Dim Header As String
            'komentarz opisowy
            oStrColl = oIniFileReader.GetIniComments(Nothing)
            ' The first file comment holds the root group names split on ":"; for "A:B" the roots
            ' are A at index 0 and B at index 1. The second comment goes to lblInfo.
            Dim XXColl() As String = oStrColl(0).Split(":")
            Position = "section.1"
            Me.lblInfo.Text = oStrColl(1)
            ' Each header item is "key=caption". The key's custom attribute "c" gives the column
            ' width and "t" gives the alignment, one of l, r or c.
            oStrColl = oIniFileReader.AllItemsInSection("headers")
            Position = "section.2"
            ListView1.Columns.Clear()
            Dim Alignment As System.Windows.Forms.HorizontalAlignment
            For Each Header In oStrColl
                XColl = Header.Split("=")
                Kolumn = New ColumnHeader
                Kolumn.Text = XColl(1)
                Kolumn.Width = oIniFileReader.GetCustomIniAttribute("headers", XColl(0), "c")
                ' Alignment lives outside the loop, so an unknown "t" keeps the previous column's
                ' alignment, which is Left for the first column.
                Select Case oIniFileReader.GetCustomIniAttribute("headers", XColl(0), "t")
                    Case "l"
                        Alignment = HorizontalAlignment.Left
                    Case "r"
                        Alignment = HorizontalAlignment.Right
                    Case "c"
                        Alignment = HorizontalAlignment.Center
                End Select
                Kolumn.TextAlign = Alignment
                ListView1.Columns.Add(Kolumn)
            Next Header

            Position = "section.3"
            DataSet = New DataSet
            ' The whole file is also read as a DataSet so the attributes of the "section" table
            ' can be reached by column position.
            DataSet.ReadXml(FullXMLFileName)

            Position = "section.4"
            oStrColl = oIniFileReader.AllSections()

            With TreeView1
                .BeginUpdate()
                .Nodes.Clear()
                Dim Node As New TreeNode()
                For Each Header In XXColl
                    Node = New TreeNode(Header)
                    Node.ImageIndex = 2
                    .Nodes.Add(Node)
                Next Header
                ' The code takes the column at count-3 as the section name, the next as the tree
                ' caption and the last as the root index; with 5 columns that is 2, 3 and 4.
                Dim SectionElNumber As Integer = DataSet.Tables("section").Columns.Count - 3
                For Each Header In oStrColl
                    If Header.ToUpper <> "HEADERS" Then
                        Dim row As System.Data.DataRow = GetArguments(DataSet, Header, SectionElNumber)
                        ' A section is skipped when no row matches, when its root index is -1, or
                        ' when its caption equals the last node created, which at first is the
                        ' last root node. The root index must name an existing root.
                        If Not (row Is Nothing) AndAlso (row(SectionElNumber + 2) <> -1 And Node.Text <> row(SectionElNumber + 1)) Then
                            Node = New TreeNode()
                            Node.Text = row(SectionElNumber + 1)
                            Node.Tag = Header
                            Node.ImageIndex = 1
                            .Nodes(CInt(row(SectionElNumber + 2))).Nodes.Add(Node)
                        End If
                    End If
                Next Header
                ' Setting SelectedNode raises AfterSelect, which already shows the section. The
                ' first root must have a child, or this throws and "section.4" is reported.
                .SelectedNode = .Nodes(0).Nodes(0)
                .SelectedImageIndex = 3
                .ExpandAll()
                .EndUpdate()
            End With

            Position = "section.5"
            Me._CurrentSection = Me.TreeView1.Nodes(0).Nodes(0).Tag
            ShowSection(Me._CurrentSection)
        Catch
            MsgBox(Position, MsgBoxStyle.Exclamation, "FrmXML - Init")
        End Try
    End Sub

    ''' <summary>
    ''' A linear scan that returns the first row whose given column, as text, equals Name; when no
    ''' row matches, the function returns Nothing.
    ''' </summary>
    Private Function GetArguments(ByVal Ds As DataSet, ByVal Name As String, ByVal Number As Integer) As System.Data.DataRow
        Dim I As Integer
        For I = 0 To Ds.Tables("section").Rows.Count - 1
            If Ds.Tables("section").Rows(I).Item(Number).ToString = Name Then
                GetArguments = Ds.Tables("section").Rows(I)
                Exit For
            End If
        Next I
    End Function

    Private Sub ShowSection(ByVal Section As String)
        Dim ThisItem As ListViewItem
        Dim FullXMLFileName As String
        Dim oIniFileReader As Lanlerix.Common.Xml.IniFileReader
        Dim oStrColl, oStrColl2 As StringCollection
        Dim Element As String
        Dim Row() As String
        Dim Desc As String
        Dim AttType As String

        ' For FINANSE.XML nothing is read and the list keeps its previous contents.
        Select Case Me._XmlFileName.ToUpper
            Case "FINANSE.XML"
            Case Else
                FullXMLFileName = MyApplication.CurrentDirectory & Me._XmlFileName
                oIniFileReader = New Lanlerix.Common.Xml.IniFileReader(FullXMLFileName, True)

                'elementy wyswietlane
                oStrColl = oIniFileReader.AllItemsInSection(Section)

                'komentarz opisowy
                oStrColl2 = oIniFileReader.GetIniComments(Section)
                ' The section's comments are joined one per line, and lblOpis shows them after two
                ' leading spaces.
                Desc = ""
                AttType = ""
                For Each Element In oStrColl2
                    Desc = Desc & Element & vbCrLf
                Next Element
                lblOpis.Text = Space(2) & Desc

                'wyswietlanie
                With ListView1
                    'pokazanie zawartosci
                    .BeginUpdate()
                    .Items.Clear()
                    ' Every item needs an "=", because Row(1) is read below. Each row gets the
                    ' key, the formatted value, a type label and the description from attribute
                    ' "c".
                    For Each Element In oStrColl
                        ' The text after the first "=" is shown as the value.
                        Row = Element.Split(New Char() {"="c}, 2)
                        ThisItem = .Items.Add(Row(0), 0)        'klasa o nazwie row(0)

                        'pobranie typu
                        AttType = oIniFileReader.GetCustomIniAttribute(Section, Row(0), "t")
                        'dodanie ew. wartosci
                        'wartosc,...
                        ThisItem.SubItems.Add(fmt(Row(1), AttType))
                        ' The label is chosen after formatting. "i" gets the "liczba" label
                        ' although fmt formats only "integer", and other codes are shown as they
                        ' stand.
                        Select Case AttType
                            Case "c"
                                AttType = "waluta"
                            Case "integer", "i"
                                AttType = "liczba"
                            Case "%"
                                AttType = "procent"
                        End Select

                        'typ
                        If AttType <> "" And Not AttType Is Nothing Then ThisItem.SubItems.Add(AttType) Else ThisItem.SubItems.Add("")

                        'opis,...
                        ThisItem.SubItems.Add(oIniFileReader.GetCustomIniAttribute(Section, Row(0), "c"))
                    Next Element
                    .EndUpdate()
                End With
        End Select
    End Sub

    ''' <summary>
    ''' For "%" and "c", fixed numeric codes are cast to TypeCode and passed to
    ''' Formating.GetFormatToShow; "integer" passes GetType(Integer), and any other type returns the
    ''' value unchanged.
    ''' </summary>
    Private Function fmt(ByVal Value As String, ByVal Type As String) As String
        Select Case Type
            Case "%"
                fmt = Formating.GetFormatToShow(CType(1005, TypeCode), Value)
            Case "c"
                fmt = Formating.GetFormatToShow(CType(1006, TypeCode), Value)
            Case "integer"
                fmt = Formating.GetFormatToShow(GetType(Integer), Value)
            Case Else
                fmt = Value
        End Select
    End Function

    ''' <summary>
    ''' The reverse of fmt, applied both to the value offered for editing and to the user's input.
    ''' </summary>
    Private Function DeleteFmt(ByVal Value As String) As String
        Return Formating.GetUnFormat(Value)
    End Function

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        With TreeView1
            ' Only nodes without descendants switch the section. A root with no children has no
            ' Tag, so selecting it shows the section Nothing.
            If .SelectedNode.GetNodeCount(True) = 0 Then
                _CurrentSection = .SelectedNode.Tag
                ShowSection(_CurrentSection)
            End If
        End With
    End Sub

    ''' <summary>
    ''' KADRYPRINTS.XML and KADRYREPORTS.XML are handled here, although GetAllowCommand gives them
    ''' no commands.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Select Case _XmlFileName.ToUpper
            Case "KADRYPRINTS.XML"
                ' A "WD:" entry opens its document template for editing, as in the side panel.
                If Me.PrintName.ToUpper.StartsWith("WD:") Then
                    Dim f As New frmWzoryDokumentow
                    ' Substring(3) drops the prefix, so "WD:abc" opens template "abc".
                    f.EditWzor(Me.PrintName.Substring(3))
                    f.Close()
                Else
                    PrintStart(Me.PrintName)
                End If
            Case "KADRYREPORTS.XML"
                ' Opens the report form with "name:caption" built from the selected row.
                fMain.ShowForm("raport", Me.ReportName & ":" & Me.ReportCaption, False)
            Case Else
                If Me.GetAllowCommand(Lanlerix.Controls.Stale.Allow.Edit) Then
                    ' A literal False is passed for the ByRef Cancel, so the Cancel value
                    ' CommandClick sets is discarded.
                    CommandClick(Stale.CommandType.Edit, "", False)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' ReportName and PrintName both read column 1 of the first selected item and give "" when
    ''' nothing is selected.
    ''' </summary>
    Public ReadOnly Property ReportName() As String
        Get
            Try
                Return ListView1.SelectedItems(0).SubItems(1).Text
            Catch
                Return ""
            End Try
        End Get
    End Property

    ''' <summary>
    ''' The item's own text, column 0, which is the key shown in the list.
    ''' </summary>
    Public ReadOnly Property ReportCaption() As String
        Get
            Try
                Return ListView1.SelectedItems(0).Text
            Catch
                Return ""
            End Try
        End Get
    End Property

    Public ReadOnly Property PrintName() As String
        Get
            Try
                Return ListView1.SelectedItems(0).SubItems(1).Text
            Catch
                Return ""
            End Try
        End Get
    End Property
End Class
