Imports System.Drawing.Printing

''' <summary>
''' The print engine of the printouts. A printout is a PrintDocument drawn page by page in
''' sections (background, header, title, start of page, groups, details, end of page, summary,
''' footer); the section heights are set by the subclass through Item(enSections).
''' </summary>
Partial Public Class Print

    Public Enum enPrintType
        Screen = 0
        PrinterDefault = 1
        PrinterSelect = 2
        Preview = 3
        Windows = 4
    End Enum

    Public Enum enSections
        Header = 0
        Title = 1
        StartPage = 2
        StartGroup = 3
        Detail = 4
        EndGroup = 5
        EndPage = 6
        Summary = 7
        Footer = 8
    End Enum

    ''' <summary>A section height of 0 leaves the section out.</summary>
    Public Enum enSectionBehavior
        DoNotPrint = 0
    End Enum

    Public Enum enCalculatePagesMode
        ''' <summary>MaxPage pages, one detail per page.</summary>
        Fixed = 0
        ''' <summary>Details flow over the pages by the section heights.</summary>
        Calculate = 1
    End Enum

    Public Enum enFmt
        enString = 0
        enNumber = 1
        enDecimal = 2
        enDecimal3 = 3
        enDecimalNoSpaces = 4
        enDate = 5
    End Enum

    Public Enum enStandardFont
        Tekst6 = 0
        Tekst8 = 1
        Tekst8B = 2
        Tekst10 = 3
        Tekst10B = 4
        TekstPismaBold = 5
    End Enum

    Public Enum enWypelnienie
        Brak = 0
        Lekkie = 1
        Mocne = 2
    End Enum

    Public Enum enRamkiIloscWierszy
        Wiersze1 = 1
        Wiersze2 = 2
        Wiersze3 = 3
        Wiersze4 = 4
        Wiersze5 = 5
        Wiersze6 = 6
        Wiersze7 = 7
        Wiersze8 = 8
        Wiersze9 = 9
        Wiersze10 = 10
        Wiersze11 = 11
        Wiersze12 = 12
        Wiersze13 = 13
        Wiersze14 = 14
        Wiersze15 = 15
        Wiersze16 = 16
        Wiersze17 = 17
        Wiersze18 = 18
        Wiersze19 = 19
        Wiersze20 = 20
        Wiersze21 = 21
        Wiersze22 = 22
    End Enum

    ''' <summary>Key/value parameters of a print; Item(key, default) gives the default for a missing key.</summary>
    Public Class PrintParameters
        Inherits Hashtable
        Default Public Overloads ReadOnly Property Item(ByVal Key As String, ByVal DefaultValue As Object) As Object
            Get
                If ContainsKey(Key) Then Return MyBase.Item(Key)
                Return DefaultValue
            End Get
        End Property
    End Class

    Public Class PrintMargin
        Public Horizontal As Integer
        Public Vertical As Integer
    End Class

    Protected WithEvents priv_Print As New PrintDocument
    Public ErrorMessageTrack As String = ""
    Public WydrukGrupowy As Boolean = False
    Public StopPrinting As Boolean = False
    Protected DataGroup As Boolean = False
    Protected CalculatePagesMode As enCalculatePagesMode = enCalculatePagesMode.Fixed
    Protected MaxPage As Integer = 1
    Protected CurrentPage As Integer = 0
    Protected CurrentDetail As Integer = 0
    Protected _sHeights(8) As Integer
    Protected ReportMargin As New PrintMargin
    Protected ColorWypelnieniaCiemnego As Color = Color.Silver
    Protected ColorWypelnieniaJasnego As Color = Color.WhiteSmoke
    Protected StandardFont As Font
    Protected StandardBrush As Brush = Brushes.Black
    Protected RamkaWysokosc As Integer = 19

    Private _Parameters As New PrintParameters
    Private _Fonts() As Font
    ' Paging worked out by CalculatePages: the first detail of each page (index 0 = page 1).
    Private _PageFirstDetail As New List(Of Integer)
    Private _DetailsCount As Integer
    Private _GroupStarts As New List(Of Boolean)
    Private _SummaryOnOwnPage As Boolean

    Public Sub New()
        _Fonts = New Font() {New Font("Arial", 6), New Font("Arial", 8), New Font("Arial", 8, FontStyle.Bold),
                             New Font("Arial", 10), New Font("Arial", 10, FontStyle.Bold), New Font("Times New Roman", 12, FontStyle.Bold)}
        StandardFont = _Fonts(enStandardFont.Tekst10)
        priv_Print.DefaultPageSettings.Margins = New Margins(40, 40, 40, 40)
    End Sub

#Region " Settings "
    ''' <summary>Height of a section; 0 leaves it out.</summary>
    Default Public Property Item(ByVal Section As enSections) As Integer
        Get
            Return _sHeights(Section)
        End Get
        Set(ByVal Value As Integer)
            _sHeights(Section) = Value
        End Set
    End Property

    Protected Property Section(ByVal Which As enSections) As Integer
        Get
            Return _sHeights(Which)
        End Get
        Set(ByVal Value As Integer)
            _sHeights(Which) = Value
        End Set
    End Property
    Protected Property Sections(ByVal Which As enSections) As Integer
        Get
            Return _sHeights(Which)
        End Get
        Set(ByVal Value As Integer)
            _sHeights(Which) = Value
        End Set
    End Property
    Protected ReadOnly Property _print() As PrintDocument
        Get
            Return priv_Print
        End Get
    End Property

    Public Property DocumentName() As String
        Get
            Return priv_Print.DocumentName
        End Get
        Set(ByVal Value As String)
            priv_Print.DocumentName = Value
        End Set
    End Property

    Public Property Margins() As Margins
        Get
            Return PageSetting(Function(ps) ps.Margins, "margins", New Margins(40, 40, 40, 40))
        End Get
        Set(ByVal Value As Margins)
            priv_Print.DefaultPageSettings.Margins = Value
        End Set
    End Property

    Public Property OrientationPortrait() As Boolean
        Get
            Return Not Landscape()
        End Get
        Set(ByVal Value As Boolean)
            priv_Print.DefaultPageSettings.Landscape = Not Value
        End Set
    End Property

    ''' <summary>
    ''' A page setting as set on the document. Where no printer is installed (Mono without a
    ''' printer queue) the getters refuse, so the value set is read from the settings' field.
    ''' </summary>
    Private Function PageSetting(Of T)(ByVal Getter As Func(Of PageSettings, T), ByVal Field As String, ByVal DefaultValue As T) As T
        Dim ps As PageSettings = priv_Print.DefaultPageSettings
        Try
            Return Getter(ps)
        Catch ex As InvalidPrinterException
            Dim f As Reflection.FieldInfo = GetType(PageSettings).GetField(Field, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If f IsNot Nothing AndAlso TypeOf f.GetValue(ps) Is T Then Return CType(f.GetValue(ps), T)
            Return DefaultValue
        End Try
    End Function

    Private Function Landscape() As Boolean
        Return PageSetting(Function(ps) ps.Landscape, "landscape", False)
    End Function

    ''' <summary>The paper size in 1/100 inch, A4 where none is given.</summary>
    Private Function PaperSize() As Size
        Dim s As New Size(827, 1169)
        Dim p As PaperSize = PageSetting(Of PaperSize)(Function(ps) ps.PaperSize, "paperSize", Nothing)
        If p IsNot Nothing AndAlso p.Width > 0 AndAlso p.Height > 0 Then s = New Size(p.Width, p.Height)
        If Landscape() Then s = New Size(s.Height, s.Width)
        Return s
    End Function

    ''' <summary>Printable width between the margins.</summary>
    Public ReadOnly Property PageWidth() As Integer
        Get
            Return PaperSize.Width - Margins.Left - Margins.Right
        End Get
    End Property

    Public ReadOnly Property PageHeight() As Integer
        Get
            Return PaperSize.Height - Margins.Top - Margins.Bottom
        End Get
    End Property

    Public ReadOnly Property Parameters() As PrintParameters
        Get
            Return _Parameters
        End Get
    End Property

    ''' <summary>Takes a copy of the caller's parameters.</summary>
    Public Sub ParametersSet(ByVal Values As Hashtable)
        _Parameters = New PrintParameters
        If Values Is Nothing Then Return
        For Each k As Object In Values.Keys
            _Parameters(k) = Values(k)
        Next
    End Sub

    Public ReadOnly Property Fonts(ByVal Font As enStandardFont) As Font
        Get
            Return _Fonts(Font)
        End Get
    End Property

    Protected Overridable ReadOnly Property WydrukBezRamek() As Boolean
        Get
            Return CBool(Parameters("wydruki.bez.ramek", False))
        End Get
    End Property

    Protected Overridable ReadOnly Property WydrukBezWypelnien() As Boolean
        Get
            Return CBool(Parameters("wydruki.bez.wypelnien", False))
        End Get
    End Property

    ''' <summary>Millimetres (the declaration forms' measures) in the page's 1/100 inch.</summary>
    Protected Function Scale(ByVal Value As Integer) As Integer
        Return CInt(Value * 100 / 25.4)
    End Function
#End Region

#Region " Overridables "
    Public Overridable Sub Init()
    End Sub
    Public Overridable Function RequiredParameters() As String()
        Return New String() {}
    End Function
    Protected Overridable Sub BeginPrint(ByRef e As PrintEventArgs)
    End Sub
    ''' <summary>Called at the start of every page, before any section is drawn.</summary>
    Protected Overridable Sub PageInit(ByVal g As Graphics)
    End Sub
    Protected Overridable Sub PrintBackground(ByVal g As Graphics)
    End Sub
    Protected Overridable Sub PrintHeader(ByVal g As Graphics)
    End Sub
    Protected Overridable Sub PrintTitle(ByVal g As Graphics)
    End Sub
    Protected Overridable Sub PrintStartPage(ByVal g As Graphics)
    End Sub
    Protected Overridable Sub PrintStartGroup(ByVal g As Graphics)
    End Sub
    Protected Overridable Sub PrintDetail(ByVal g As Graphics)
    End Sub
    Protected Overridable Sub PrintEndGroup(ByVal g As Graphics)
    End Sub
    Protected Overridable Function PrintEndPage(ByVal g As Graphics) As Boolean
        Return True
    End Function
    Protected Overridable Sub PrintSummary(ByVal g As Graphics)
    End Sub
    Protected Overridable Sub PrintFooter(ByVal g As Graphics)
    End Sub
    ''' <summary>True where the detail opens a new group (only with DataGroup).</summary>
    Protected Overridable Function IsNewGroups(ByVal CurrentDetail As Integer) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Works out the pages: in Fixed mode MaxPage pages of one detail each; in Calculate mode the
    ''' details (with their group sections) fill the room left between the page sections, and
    ''' the summary goes on the last page or on a page of its own where it does not fit.
    ''' </summary>
    Protected Overridable Sub CalculatePages(ByVal DetailsCount As Integer)
        _PageFirstDetail.Clear()
        _GroupStarts.Clear()
        _SummaryOnOwnPage = False
        If CalculatePagesMode = enCalculatePagesMode.Fixed Then
            _DetailsCount = MaxPage
            For p As Integer = 0 To MaxPage - 1
                _PageFirstDetail.Add(p)
            Next
            Return
        End If
        _DetailsCount = DetailsCount
        Dim Fixed As Integer = _sHeights(enSections.Header) + _sHeights(enSections.StartPage) + _sHeights(enSections.EndPage) + _sHeights(enSections.Footer)
        Dim Room As Integer = PageHeight - Fixed
        Dim Used As Integer = _sHeights(enSections.Title)
        Dim InGroup As Boolean = False
        _PageFirstDetail.Add(0)
        For d As Integer = 0 To DetailsCount - 1
            Dim h As Integer = _sHeights(enSections.Detail)
            ' Each detail is asked once, in order; the answer is kept for printing.
            Dim NewGroup As Boolean = DataGroup AndAlso IsNewGroups(d)
            _GroupStarts.Add(NewGroup)
            If NewGroup Then
                h += _sHeights(enSections.StartGroup)
                If InGroup Then h += _sHeights(enSections.EndGroup)
                InGroup = True
            End If
            If Used + h > Room AndAlso d > _PageFirstDetail(_PageFirstDetail.Count - 1) Then
                _PageFirstDetail.Add(d)
                Used = 0
            End If
            Used += h
        Next
        If InGroup Then Used += _sHeights(enSections.EndGroup)
        If _sHeights(enSections.Summary) > 0 AndAlso Used + _sHeights(enSections.Summary) > Room AndAlso DetailsCount > 0 Then _SummaryOnOwnPage = True
        MaxPage = _PageFirstDetail.Count + IIf(_SummaryOnOwnPage, 1, 0)
    End Sub
#End Region

#Region " Printing "
    Private _Printing As Boolean
    Private _InGroup As Boolean
    ' Page y of the section being drawn, for a table that must end above the footer.
    Private _SectionTop As Integer

    Private Sub priv_Print_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles priv_Print.BeginPrint
        CurrentPage = 0
        CurrentDetail = 0
        _InGroup = False
        BeginPrint(e)
        If e.Cancel Then Return
        ' Mono's preview draws a landscape page on the portrait paper size: the paper itself is turned instead.
        If Landscape() Then priv_Print.DefaultPageSettings.PaperSize = New PaperSize("Landscape", Math.Max(PaperSize.Width, PaperSize.Height), Math.Min(PaperSize.Width, PaperSize.Height)) : priv_Print.DefaultPageSettings.Landscape = False
        CalculatePages(0)
    End Sub

    ''' <summary>Draws one section at y with its own origin and clip, and moves y below it.</summary>
    Private Sub DrawSection(ByVal g As Graphics, ByVal Section As enSections, ByRef y As Integer, ByVal Draw As Action(Of Graphics))
        Dim h As Integer = _sHeights(Section)
        If h <= 0 Then Return
        Dim state As Drawing2D.GraphicsState = g.Save()
        g.TranslateTransform(0, y)
        _SectionTop = y
        Draw(g)
        g.Restore(state)
        y += h
    End Sub

    Private Sub priv_Print_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles priv_Print.PrintPage
        Dim g As Graphics = e.Graphics
        CurrentPage += 1
        Dim left As Integer = Margins.Left + ReportMargin.Horizontal
        Dim top As Integer = Margins.Top + ReportMargin.Vertical
        Dim outer As Drawing2D.GraphicsState = g.Save()
        ' libgdiplus places a printer's text in points whatever the page unit: draw there in points, scaled to 1/100 inch.
        If Not priv_Print.PrintController.IsPreview AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then g.PageUnit = GraphicsUnit.Point : g.ScaleTransform(0.72F, 0.72F)
        g.TranslateTransform(left, top)

        PageInit(g)
        PrintBackground(g)
        Dim y As Integer = 0
        DrawSection(g, enSections.Header, y, AddressOf PrintHeader)
        If CurrentPage = 1 Then DrawSection(g, enSections.Title, y, AddressOf PrintTitle)

        Dim Page As Integer = CurrentPage - 1
        If Page < _PageFirstDetail.Count Then
            DrawSection(g, enSections.StartPage, y, AddressOf PrintStartPage)
            Dim Last As Integer = _DetailsCount
            If Page + 1 < _PageFirstDetail.Count Then Last = _PageFirstDetail(Page + 1)
            For d As Integer = _PageFirstDetail(Page) To Last - 1
                If CalculatePagesMode <> enCalculatePagesMode.Fixed Then CurrentDetail = d
                If d < _GroupStarts.Count AndAlso _GroupStarts(d) Then
                    If _InGroup Then DrawSection(g, enSections.EndGroup, y, AddressOf PrintEndGroup)
                    DrawSection(g, enSections.StartGroup, y, AddressOf PrintStartGroup)
                    _InGroup = True
                End If
                If CalculatePagesMode = enCalculatePagesMode.Fixed Then
                    ' A fixed page draws its one detail whatever the detail height.
                    Dim state As Drawing2D.GraphicsState = g.Save()
                    g.TranslateTransform(0, y)
                    _SectionTop = y
                    PrintDetail(g)
                    g.Restore(state)
                    y += _sHeights(enSections.Detail)
                Else
                    DrawSection(g, enSections.Detail, y, AddressOf PrintDetail)
                End If
            Next
            Dim LastDetailsPage As Boolean = (Page = _PageFirstDetail.Count - 1)
            If LastDetailsPage AndAlso _InGroup Then DrawSection(g, enSections.EndGroup, y, AddressOf PrintEndGroup) : _InGroup = False
            DrawSection(g, enSections.EndPage, y, Sub(gr) PrintEndPage(gr))
        End If
        If CurrentPage = MaxPage Then DrawSection(g, enSections.Summary, y, AddressOf PrintSummary)

        If _sHeights(enSections.Footer) > 0 Then
            Dim fy As Integer = PageHeight - _sHeights(enSections.Footer)
            DrawSection(g, enSections.Footer, fy, AddressOf PrintFooter)
        End If
        g.Restore(outer)
        e.HasMorePages = CurrentPage < MaxPage AndAlso Not StopPrinting
    End Sub

    ''' <summary>Prints or shows the document as the print type asks.</summary>
    Public Sub DoPrint(ByVal PrintType As enPrintType)
        Select Case PrintType
            Case enPrintType.PrinterDefault, enPrintType.Windows
                priv_Print.Print()
            Case enPrintType.PrinterSelect
                Dim d As New PrintDialog
                d.Document = priv_Print
                d.UseEXDialog = True
                If d.ShowDialog() = DialogResult.OK Then priv_Print.Print()
            Case Else
                Preview()
        End Select
    End Sub

    ''' <summary>Shows the document in the print preview window.</summary>
    Public Sub Preview()
        Dim d As New PrintPreviewDialog
        ' Mono's preview reuses a status-dialog controller already on the document, so a second preview of this printout (a group print) drew into the first one's and stayed blank.
        priv_Print.PrintController = New StandardPrintController
        d.Document = priv_Print
        d.Size = New Size(900, 700)
        d.WindowState = FormWindowState.Maximized
        d.ShowDialog()
    End Sub

#End Region

#Region " Formats "
    Protected Function fmtDate(ByVal Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) OrElse Not IsDate(Value) Then Return ""
        Return CDate(Value).ToString("yyyy-MM-dd")
    End Function

    ''' <summary>A number in N format; an unfilled field ("") stays empty.</summary>
    Protected Function fmtNumber(ByVal Value As Object, ByVal Decimals As Integer) As String
        If TypeOf Value Is String AndAlso Not IsNumeric(Value) Then Return ""
        Return CDec(Value).ToString("N" & Decimals)
    End Function

    ''' <summary>Text of a value in a column format; an empty or non-numeric value stays as it is.</summary>
    Protected Function fmtString(ByVal Value As Object, ByVal Fmt As enFmt) As String
        Dim s As String = IIf(Value Is Nothing OrElse IsDBNull(Value), "", CStr(Value & ""))
        Select Case Fmt
            Case enFmt.enNumber
                If IsNumeric(s) Then Return CDec(s).ToString("0")
            Case enFmt.enDecimal
                If IsNumeric(s) Then Return CDec(s).ToString("N2")
            Case enFmt.enDecimal3
                If IsNumeric(s) Then Return CDec(s).ToString("N3")
            Case enFmt.enDecimalNoSpaces
                If IsNumeric(s) Then Return CDec(s).ToString("0.00")
            Case enFmt.enDate
                If IsDate(s) Then Return fmtDate(s)
        End Select
        Return s
    End Function
#End Region

#Region " Drawing "
    Private Shared Function TextFormat(ByVal Align As HorizontalAlignment) As StringFormat
        Dim f As New StringFormat
        Select Case Align
            Case HorizontalAlignment.Center : f.Alignment = StringAlignment.Center
            Case HorizontalAlignment.Right : f.Alignment = StringAlignment.Far
            Case Else : f.Alignment = StringAlignment.Near
        End Select
        Return f
    End Function

    Private Shared Function TextFormat(ByVal Align As ContentAlignment) As StringFormat
        Dim f As New StringFormat
        f.Trimming = StringTrimming.EllipsisCharacter
        f.FormatFlags = StringFormatFlags.NoWrap
        Select Case Align
            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter : f.Alignment = StringAlignment.Center
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight : f.Alignment = StringAlignment.Far
            Case Else : f.Alignment = StringAlignment.Near
        End Select
        Select Case Align
            Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight : f.LineAlignment = StringAlignment.Center
            Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight : f.LineAlignment = StringAlignment.Far
            Case Else : f.LineAlignment = StringAlignment.Near
        End Select
        Return f
    End Function

    ''' <summary>Draws a line of text anchored at x by the alignment; y moves below the line (pass y + 0 to keep it).</summary>
    Public Sub DrawString(ByVal g As Graphics, ByVal Text As String, ByVal Font As Font, ByVal Brush As Brush, ByVal x As Single, ByRef y As Single, Optional ByVal Align As HorizontalAlignment = HorizontalAlignment.Left)
        If Text Is Nothing Then Text = ""
        g.DrawString(Text, Font, Brush, x, y, TextFormat(Align))
        y += CInt(Math.Ceiling(g.MeasureString(Text, Font).Height))
    End Sub
    Public Sub DrawString(ByVal g As Graphics, ByVal Text As String, ByVal Font As Font, ByVal x As Single, ByRef y As Single, Optional ByVal Align As HorizontalAlignment = HorizontalAlignment.Left)
        DrawString(g, Text, Font, Brushes.Black, x, y, Align)
    End Sub
    ''' <summary>Text placed in a rectangle by the alignment, Padding in from its edges.</summary>
    Public Sub DrawString(ByVal g As Graphics, ByVal Text As String, ByVal Font As Font, ByVal Brush As Brush, ByVal Rect As RectangleF, ByVal Align As ContentAlignment, Optional ByVal Padding As Integer = 0)
        g.DrawString(Text & "", Font, Brush, New RectangleF(Rect.X + Padding, Rect.Y + Padding, Rect.Width - 2 * Padding, Rect.Height - 2 * Padding), TextFormat(Align))
    End Sub
    Public Sub DrawString(ByVal g As Graphics, ByVal Text As String, ByVal x As Single, ByRef y As Single, Optional ByVal Align As HorizontalAlignment = HorizontalAlignment.Left)
        DrawString(g, Text, StandardFont, Brushes.Black, x, y, Align)
    End Sub

    ''' <summary>Text with a grey shadow offset by Depth.</summary>
    Protected Sub DrawString3D(ByVal g As Graphics, ByVal Text As String, ByVal Font As Font, ByVal Brush As Brush, ByVal x As Single, ByVal y As Single, ByVal Align As HorizontalAlignment, ByVal Depth As Integer)
        DrawString(g, Text, Font, Brushes.Gray, x + Depth, y + Depth, Align)
        DrawString(g, Text, Font, Brush, x, y, Align)
    End Sub

    ''' <summary>Text wrapped inside a rectangle, Padding in from its edges; MaxLines above 0 keeps only that many lines.</summary>
    Protected Sub DrawStringWrap(ByVal g As Graphics, ByVal Text As String, ByVal Font As Font, ByVal Brush As Brush, ByVal Rect As RectangleF, Optional ByVal Padding As Integer = 0, Optional ByVal MaxLines As Integer = -1)
        Dim r As New RectangleF(Rect.X + Padding, Rect.Y + Padding, Rect.Width - 2 * Padding, Rect.Height - 2 * Padding)
        If MaxLines > 0 Then r.Height = Math.Min(r.Height, Font.GetHeight(g) * MaxLines)
        Dim f As New StringFormat
        f.Trimming = StringTrimming.Word
        g.DrawString(Text & "", Font, Brush, r, f)
    End Sub

    ''' <summary>Title lines centred on the page, in a large bold font; y moves below them.</summary>
    Public Sub Title(ByVal g As Graphics, ByVal Lines() As String, Optional ByRef y As Integer = 10)
        If Lines Is Nothing Then Return
        Dim f As Font = Fonts(enStandardFont.TekstPismaBold)
        For Each s As String In Lines
            DrawString(g, s, f, Brushes.Black, PageWidth \ 2, y, HorizontalAlignment.Center)
        Next
    End Sub
    Public Sub Title(ByVal g As Graphics, ByVal Line As String, Optional ByRef y As Integer = 10)
        Title(g, New String() {Line}, y)
    End Sub

    ''' <summary>Frames a table row: one cell between each pair of neighbour column edges.</summary>
    Protected Sub DrawTableRow(ByVal g As Graphics, ByVal Pen As Pen, ByVal Cols() As Integer, ByVal y As Integer, ByVal Height As Integer, ByVal NoTopLine As Boolean, Optional ByVal Frame As Boolean = True)
        If Cols Is Nothing OrElse Cols.Length < 2 OrElse WydrukBezRamek Then Return
        Dim x0 As Integer = Cols(0), x1 As Integer = Cols(Cols.Length - 1)
        If Not NoTopLine Then g.DrawLine(Pen, x0, y, x1, y)
        g.DrawLine(Pen, x0, y + Height, x1, y + Height)
        If Frame Then
            For Each x As Integer In Cols
                g.DrawLine(Pen, x, y, x, y + Height)
            Next
        End If
    End Sub

    ''' <summary>Fills a table row and frames it.</summary>
    Protected Sub FillTableRow(ByVal g As Graphics, ByVal Brush As Brush, ByVal Pen As Pen, ByVal Cols() As Integer, ByVal y As Integer, ByVal Height As Integer, ByVal NoTopLine As Boolean, ByVal Frame As Boolean)
        If Cols Is Nothing OrElse Cols.Length < 2 Then Return
        If Not WydrukBezWypelnien Then g.FillRectangle(Brush, Cols(0), y, Cols(Cols.Length - 1) - Cols(0), Height)
        DrawTableRow(g, Pen, Cols, y, Height, NoTopLine, Frame)
    End Sub

    ''' <summary>Writes the texts in the cells of a row; a missing alignment is MiddleLeft.</summary>
    Protected Sub DrawTableRowText(ByVal g As Graphics, ByVal Brush As Brush, ByVal Font As Font, ByVal Texts() As Object, ByVal Cols() As Integer, ByVal Align() As ContentAlignment, ByVal y As Integer, ByVal Height As Integer)
        If Texts Is Nothing OrElse Cols Is Nothing Then Return
        For i As Integer = 0 To Math.Min(Texts.Length, Cols.Length - 1) - 1
            Dim a As ContentAlignment = ContentAlignment.MiddleLeft
            If Align IsNot Nothing AndAlso i < Align.Length AndAlso Align(i) <> 0 Then a = Align(i)
            Dim r As New RectangleF(Cols(i) + 2, y, Cols(i + 1) - Cols(i) - 4, Height)
            g.DrawString(CStr(Texts(i) & ""), Font, Brush, r, TextFormat(a))
        Next
    End Sub
#End Region

#Region " Form boxes (Ramki) "
    Private Function FillBrush(ByVal Fill As enWypelnienie) As Brush
        If WydrukBezWypelnien Then Return Nothing
        Select Case Fill
            Case enWypelnienie.Lekkie : Return New SolidBrush(ColorWypelnieniaJasnego)
            Case enWypelnienie.Mocne : Return New SolidBrush(ColorWypelnieniaCiemnego)
        End Select
        Return Nothing
    End Function

    ''' <summary>A box x, y, w, h with the fill; y does not move.</summary>
    Protected Sub RamkaBase(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal Fill As enWypelnienie)
        Box(g, x, y, x + w, h, Fill)
    End Sub

    Private Sub Box(ByVal g As Graphics, ByVal x1 As Integer, ByVal y As Integer, ByVal x2 As Integer, ByVal h As Integer, ByVal Fill As enWypelnienie)
        Dim b As Brush = FillBrush(Fill)
        If b IsNot Nothing Then g.FillRectangle(b, x1, y, x2 - x1, h)
        If Not WydrukBezRamek Then g.DrawRectangle(Pens.Black, x1, y, x2 - x1, h)
    End Sub

    ''' <summary>Moves y one form row down.</summary>
    Protected Sub RamkaAddWysokosc(ByRef y As Integer)
        y += RamkaWysokosc
    End Sub

    ''' <summary>One box of a form row, x1 to x2, with its text; y does not move.</summary>
    Public Sub RamkaPojedyncza(ByVal g As Graphics, ByVal Font As enStandardFont, ByVal Text As String, ByVal x1 As Integer, ByVal x2 As Integer, ByVal y As Integer, Optional ByVal Fill As enWypelnienie = enWypelnienie.Brak)
        Box(g, x1, y, x2, RamkaWysokosc, Fill)
        g.DrawString(Text & "", Fonts(Font), Brushes.Black, New RectangleF(x1 + 2, y, x2 - x1 - 4, RamkaWysokosc), TextFormat(ContentAlignment.MiddleLeft))
    End Sub
    Public Sub RamkaPojedyncza(ByVal g As Graphics, ByVal Text As String, ByVal x1 As Integer, ByVal x2 As Integer, ByVal y As Integer, Optional ByVal Fill As enWypelnienie = enWypelnienie.Brak)
        RamkaPojedyncza(g, enStandardFont.Tekst8, Text, x1, x2, y, Fill)
    End Sub

    ''' <summary>A caption box (x1 to x2, lightly filled) and a value box (x2 to x3) in one row.</summary>
    Protected Sub RamkaPodwojna(ByVal g As Graphics, ByVal Caption As String, ByVal Value As String, ByVal x1 As Integer, ByVal x2 As Integer, ByVal x3 As Integer, ByVal y As Integer, Optional ByVal Align As HorizontalAlignment = HorizontalAlignment.Left)
        RamkaPojedyncza(g, Caption, x1, x2, y, enWypelnienie.Lekkie)
        Box(g, x2, y, x3, RamkaWysokosc, enWypelnienie.Brak)
        Dim a As ContentAlignment = ContentAlignment.MiddleLeft
        If Align = HorizontalAlignment.Right Then a = ContentAlignment.MiddleRight
        If Align = HorizontalAlignment.Center Then a = ContentAlignment.MiddleCenter
        g.DrawString(Value & "", Fonts(enStandardFont.Tekst8B), Brushes.Black, New RectangleF(x2 + 2, y, x3 - x2 - 4, RamkaWysokosc), TextFormat(a))
    End Sub

    ''' <summary>Text wrapped over a box of Lines rows from 0 to x2; y moves below it.</summary>
    Protected Sub RamkaWrapString(ByVal g As Graphics, ByVal Text As String, ByVal x2 As Integer, ByRef y As Integer, ByVal Lines As Integer, Optional ByVal Fill As enWypelnienie = enWypelnienie.Brak)
        RamkaWrapString(g, 0, x2, Text, y, Lines, Fill)
    End Sub
    Protected Sub RamkaWrapString(ByVal g As Graphics, ByVal x1 As Integer, ByVal x2 As Integer, ByVal Text As String, ByRef y As Integer, ByVal Lines As Integer, Optional ByVal Fill As enWypelnienie = enWypelnienie.Brak)
        Dim h As Integer = RamkaWysokosc * Lines
        Box(g, x1, y, x2, h, Fill)
        g.DrawString(Text & "", Fonts(enStandardFont.Tekst8), Brushes.Black, New RectangleF(x1 + 2, y + 2, x2 - x1 - 4, h - 4))
        y += h
    End Sub

    ''' <summary>Group frame of Rows form rows, the caption band (number and caption) the first of them, and a frame round the rows under it from 0 to Right; y moves below the band.</summary>
    Protected Sub RamkiGrupujace(ByVal g As Graphics, ByVal Nr As Object, ByVal Caption As String, ByRef y As Integer, ByVal Rows As enRamkiIloscWierszy, ByVal Right As Integer)
        RamkiGrupujace2(g, Nr, Caption, y, RamkaWysokosc * (CInt(Rows) - 1), Right)
    End Sub
    Protected Sub RamkiGrupujace2(ByVal g As Graphics, ByVal Nr As Object, ByVal Caption As String, ByRef y As Integer, ByVal Height As Integer, ByVal Right As Integer)
        Box(g, 0, y, Right, RamkaWysokosc, enWypelnienie.Mocne)
        ' A number of 0 or "" leaves the caption unnumbered (captions such as "2. W okresie..." carry their own).
        Dim n As String = Nr & ""
        Dim t As String = IIf(n = "" OrElse n = "0", "", n & ". ") & Caption
        g.DrawString(t, Fonts(enStandardFont.Tekst8B), Brushes.Black, New RectangleF(2, y, Right - 4, RamkaWysokosc), TextFormat(ContentAlignment.MiddleLeft))
        If Not WydrukBezRamek Then g.DrawRectangle(Pens.Black, 0, y + RamkaWysokosc, Right, Height)
        y += RamkaWysokosc
    End Sub

    ''' <summary>A caption band across a form, 0 to Right; y moves below it.</summary>
    Protected Sub RamkaGrupujacaGorna(ByVal g As Graphics, ByVal Caption As String, ByRef y As Integer, ByVal Right As Integer, Optional ByVal Align As HorizontalAlignment = HorizontalAlignment.Center)
        Box(g, 0, y, Right, RamkaWysokosc, enWypelnienie.Lekkie)
        Dim a As ContentAlignment = IIf(Align = HorizontalAlignment.Left, ContentAlignment.MiddleLeft, IIf(Align = HorizontalAlignment.Right, ContentAlignment.MiddleRight, ContentAlignment.MiddleCenter))
        g.DrawString(Caption & "", Fonts(enStandardFont.Tekst8B), Brushes.Black, New RectangleF(2, y, Right - 4, RamkaWysokosc), TextFormat(a))
        y += RamkaWysokosc
    End Sub

    ''' <summary>A numbered strip along the left edge of a group of rows, in the margin left of x = 0 where the rows start, ending above the footer.</summary>
    Public Sub RamkaGrupujacaLewa(ByVal g As Graphics, ByVal Nr As Object, ByVal y As Integer, ByVal Height As Integer)
        Height = Math.Min(Height, PageHeight - _sHeights(enSections.Footer) - _SectionTop - y)
        Box(g, -RamkaWysokosc, y, 0, Height, enWypelnienie.Mocne)
        g.DrawString(Nr & "", Fonts(enStandardFont.Tekst8B), Brushes.Black, New RectangleF(-RamkaWysokosc, y, RamkaWysokosc, Height), TextFormat(ContentAlignment.MiddleCenter))
    End Sub
    Public Sub RamkaGrupujacaLewa(ByVal g As Graphics, ByVal Nr As Object, ByVal y As Integer, ByVal Rows As enRamkiIloscWierszy)
        RamkaGrupujacaLewa(g, Nr, y, RamkaWysokosc * CInt(Rows))
    End Sub

    ''' <summary>A table of a DataTable: caption row and one row per data row, as many as end above the footer; y moves below it.</summary>
    Public Sub RamkaTabela(ByVal g As Graphics, ByVal Captions() As String, ByVal Cols() As Integer, ByVal Align() As ContentAlignment, ByVal Data As DataTable, ByVal RowHeight As Integer, ByRef y As Integer, Optional ByVal Font As Font = Nothing)
        If Font Is Nothing Then Font = Fonts(enStandardFont.Tekst8)
        Using brush As New SolidBrush(ColorWypelnieniaJasnego)
            FillTableRow(g, brush, Pens.Black, Cols, y, RowHeight, False, True)
        End Using
        DrawTableRowText(g, Brushes.Black, Fonts(enStandardFont.Tekst8B), Captions, Cols, Nothing, y, RowHeight)
        y += RowHeight
        If Data Is Nothing Then Return
        For Each r As DataRow In Data.Rows
            If _SectionTop + y + RowHeight > PageHeight - _sHeights(enSections.Footer) Then Exit For
            DrawTableRow(g, Pens.Black, Cols, y, RowHeight, True, True)
            DrawTableRowText(g, Brushes.Black, Font, r.ItemArray, Cols, Align, y, RowHeight)
            y += RowHeight
        Next
    End Sub

    ''' <summary>A table of a grid of texts (rows by columns).</summary>
    Public Sub RamkaTabela(ByVal g As Graphics, ByVal Captions() As String, ByVal Cols() As Integer, ByVal Align() As ContentAlignment, ByVal Data(,) As String, ByVal RowHeight As Integer, ByRef y As Integer, Optional ByVal Font As Font = Nothing)
        Dim t As New DataTable
        For c As Integer = 0 To Data.GetLength(1) - 1
            t.Columns.Add()
        Next
        For r As Integer = 0 To Data.GetLength(0) - 1
            Dim row As DataRow = t.NewRow
            For c As Integer = 0 To Data.GetLength(1) - 1
                row(c) = Data(r, c)
            Next
            t.Rows.Add(row)
        Next
        RamkaTabela(g, Captions, Cols, Align, t, RowHeight, y, Font)
    End Sub

    ''' <summary>A dotted signature line centred at x (0: three quarters of the width) with its caption lines below; y moves below it.</summary>
    Public Sub Podpisy(ByVal g As Graphics, ByVal Caption() As String, ByRef y As Integer, Optional ByVal x As Double = -1, Optional ByVal Space As Integer = 50)
        If x <= 0 Then x = PageWidth * 3 \ 4
        Dim w As Integer = 200
        Dim p As New Pen(Color.Black) With {.DashStyle = Drawing2D.DashStyle.Dot}
        g.DrawLine(p, CSng(x - w \ 2), y + Space, CSng(x + w \ 2), y + Space)
        Dim ly As Integer = y + Space + 2
        For Each c As String In Caption
            DrawString(g, c, Fonts(enStandardFont.Tekst6), Brushes.Black, CSng(x), ly, HorizontalAlignment.Center)
        Next
        y = ly
    End Sub
    Public Sub Podpisy(ByVal g As Graphics, ByVal Caption As String, ByRef y As Integer, Optional ByVal x As Double = -1, Optional ByVal Space As Integer = 50)
        Podpisy(g, New String() {Caption}, y, x, Space)
    End Sub
    ''' <summary>Two signatures side by side, at x1 and x2 (0: a quarter and three quarters of the width).</summary>
    Public Sub Podpisy(ByVal g As Graphics, ByVal Caption1() As String, ByVal Caption2() As String, ByRef y As Integer, Optional ByVal x1 As Double = 0, Optional ByVal x2 As Double = 0, Optional ByVal Space As Integer = 50)
        If x1 <= 0 Then x1 = PageWidth \ 4
        If x2 <= 0 Then x2 = PageWidth * 3 \ 4
        Dim y2 As Integer = y
        Podpisy(g, Caption1, y, x1, Space)
        Podpisy(g, Caption2, y2, x2, Space)
        y = Math.Max(y, y2)
    End Sub
    Public Sub Podpisy(ByVal g As Graphics, ByVal Caption1 As String, ByVal Caption2 As String, ByRef y As Integer, Optional ByVal x1 As Double = 0, Optional ByVal x2 As Double = 0, Optional ByVal Space As Integer = 50)
        Podpisy(g, New String() {Caption1}, New String() {Caption2}, y, x1, x2, Space)
    End Sub
#End Region

End Class

''' <summary>Common settings of the printouts.</summary>
Public Class prCommon
    ''' <summary>Whom a print covers, in the order of frmPrint's list: the selected person, the selected group, everybody.</summary>
    Public Enum enWhichPracownicy
        Wszyscy = 0
        JednostkaGlowna = 1
        Wybrani = 2
    End Enum
End Class
