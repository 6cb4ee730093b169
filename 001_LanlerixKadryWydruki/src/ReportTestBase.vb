' Prints tabular reports and plain text files on top of the prHFBase page engine. prReportBase
' draws a two-row column header, then one ruled grid row per DataTable row with each value
' formatted per column, then a closing line on each page; the page count comes from the table's
' row count. prReportBaseSum adds running totals per column, collected as each detail row prints
' and shown in a two-row summary. prFromFile and prFromFileReplace read a windows-1250 text file
' in Init, optionally replace placeholders, and print one line per detail. Derived reports must
' assign ReportData, the boundary arrays, the headers and ReportAlignment before printing.
Imports System.Data
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common.ADONET

Public Class prReportBase
    Inherits prHFBase

    Private _ReportData As System.Data.DataTable
    ''' <summary>
    ''' Assigning the table also runs the no-data check. A null or row-less table, while
    ''' StopProcessIffNoData is True, sets StopPrinting and shows the notice once per assignment.
    ''' Set StopProcessIffNoData before assigning ReportData, because the check runs only in this
    ''' setter.
    ''' </summary>
    Protected Property ReportData() As System.Data.DataTable
        Get
            Return _ReportData
        End Get
        Set(ByVal Value As System.Data.DataTable)
            _ReportData = Value
            If _ReportData Is Nothing OrElse _ReportData.Rows.Count = 0 Then
                If StopProcessIffNoData Then
                    StopPrinting = True
                    MessageBrakDanych()
                End If
            End If
        End Set
    End Property
    Protected StopProcessIffNoData As Boolean = True

    ''' <summary>
    ''' Overridable so derived reports can change or drop the notice; here no dialog appears while
    ''' WydrukGrupowy is set.
    ''' </summary>
    Protected Overridable Sub MessageBrakDanych()
        If Not WydrukGrupowy Then
            MsgBox("Nie znaleziono danych spełniających wymagane kryteria", MsgBoxStyle.Information, "Brak danych")
        End If
    End Sub

    ''' <summary>
    ''' Height of one table row. The constructor derives section heights from it, e.g. StartPage =
    ''' 22 * 2 = 44 for the two header rows. Changing it after the base constructor does not resize
    ''' sections already set there.
    ''' </summary>
    Protected Reportww As Integer = 22
    ''' <summary>
    ''' Holds column boundary x positions, not widths: n+1 entries for n cells, starting at 0 and
    ''' ending at the right edge (see ReportWidth and the {0, end} array in PrintSummary). The first
    ''' header row uses these, so it can group columns differently; ReportColsWidth serves the
    ''' second header row, the detail rows and the summary rows.
    ''' </summary>
    Protected ReportHeadersWidth() As Integer
    Protected ReportColsWidth() As Integer
    Protected ReportTitles() As String

    Protected ReportHeaders1() As String
    Protected ReportHeaders2() As String

    ''' <summary>
    ''' The default alignments centre up to 20 header cells.
    ''' </summary>
    Protected ReportHeaders1Alignment() As System.Drawing.ContentAlignment = New System.Drawing.ContentAlignment(19) {System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter}
    Protected ReportHeaders2Alignment() As System.Drawing.ContentAlignment = New System.Drawing.ContentAlignment(19) {System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleCenter}

    ''' <summary>
    ''' Has no default; derived reports supply one entry per column, because the detail and summary
    ''' rows pass it on unchanged.
    ''' </summary>
    Protected ReportAlignment() As System.Drawing.ContentAlignment
    ''' <summary>
    ''' Format for each column index. The default covers only 10 plain-string columns, so tables
    ''' with more columns must assign a longer array.
    ''' </summary>
    Protected ReportFmt() As Print.enFmt = New Print.enFmt(9) {Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enString, Print.enFmt.enString}

    Protected ReportHeaderFont As New Font("Times New Roman CE", 10, FontStyle.Bold)
    Protected ReportFont As New Font("Times New Roman CE", 10, FontStyle.Regular)
    Protected ReportFillBrushes As Brush = New SolidBrush(Color.AliceBlue)
    Protected ReportDrawBrushes As Brush = New SolidBrush(Color.Black)
    Protected ReportPen As Pen = New Pen(Color.Black)

    Public Sub New()
        MyBase.New()
        ErrorMessageTrack = "prBase.new"
        Try
            CalculatePagesMode = enCalculatePagesMode.Calculate

            ' Title height 85 leaves room for the title text at y 10 and for the rule PrintTitle
            ' draws at 85 - 20 = 65. EndPage is 1 high, enough for the single closing line.
            Me(enSections.Header) = 25
            Me(enSections.Title) = 85
            Me(enSections.StartPage) = Reportww * 2
            Me(enSections.Detail) = Reportww
            Me(enSections.EndPage) = 1
            Me(enSections.Footer) = 20
        Catch ex As Exception
            MsgBox("Błąd wydruku: " & ex.Message & vbCrLf & "In:" & ErrorMessageTrack, MsgBoxStyle.Critical, "Print/prBase")
        End Try
    End Sub

    ''' <summary>
    ''' Right edge of the table, which is the last boundary; e.g. {0, 80, 200, 320} gives 320.
    ''' </summary>
    Protected ReadOnly Property ReportWidth() As Integer
        Get
            Return ReportColsWidth(ReportColsWidth.Length - 1)
        End Get
    End Property

    Protected Overrides Sub PrintHeader(ByVal g As Graphics)
        MyBase.PrintHeader(g)
        KadryFirmaShort(g, 0, False)
    End Sub
    Protected Overrides Sub PrintTitle(ByVal g As Graphics)
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)               '  Tytuł 
        Title(g, ReportTitles, 10)                                  '  Tytuł 
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title) - 20, PageWidth, Me(enSections.Title) - 20)               '  Tytuł 
    End Sub
    Protected Overrides Sub PrintStartPage(ByVal g As Graphics)
        MyBase.PrintStartPage(g)
        ' Both header rows are filled before any text is drawn, so the fill cannot cover the
        ' labels. Row 1 sits at y 0, row 2 at y = Reportww.
        FillTableRow(g, ReportFillBrushes, ReportPen, ReportHeadersWidth, 0, Reportww, False, True)
        FillTableRow(g, ReportFillBrushes, ReportPen, ReportColsWidth, Reportww, Reportww, True, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, ReportHeaders1, ReportHeadersWidth, ReportHeaders1Alignment, 0, Reportww)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, ReportHeaders2, ReportColsWidth, ReportHeaders2Alignment, Reportww, Reportww)
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As Graphics)
        ' The grid is drawn before the bounds check, so a detail index past the last data row
        ' still gives an empty ruled row.
        DrawTableRow(g, Pens.Black, ReportColsWidth, 0, Reportww, False, True)
        If CurrentDetail > ReportData.Rows.Count - 1 Then Return
        Dim Kol, i As Integer : Kol = 0
        Dim row As System.Data.DataRow
        row = ReportData.Rows(CurrentDetail)
        ' The cell count comes from the table's columns, so ReportFmt needs at least that many
        ' entries.
        Kol = row.Table.Columns.Count
        Dim w(Kol - 1) As String
        For i = 0 To Kol - 1
            w(i) = fmtString(row.Item(i).ToString, ReportFmt(i))
        Next
        DrawTableRowText(g, Brushes.Black, ReportFont, w, ReportColsWidth, ReportAlignment, 0, Reportww)
    End Sub

    Protected Overrides Function PrintEndPage(ByVal g As Graphics) As Boolean
        ' Closes the table on each page with a line as wide as the table, not the page.
        g.DrawLine(ReportPen, 0, 0, ReportWidth, 0)
    End Function

    ''' <summary>
    ''' Ignores the passed count and sizes pages from ReportData's rows, so ReportData must be
    ''' assigned before pages are calculated.
    ''' </summary>
    Protected Overloads Overrides Sub CalculatePages(ByVal DetailsCount As Integer)
        MyBase.CalculatePages(ReportData.Rows.Count)
    End Sub

End Class

#Region " DerivedClasses prBaseSum "
''' <summary>
''' Adds column totals: SumMark picks the summed columns, Sum holds the running totals, and
''' PrintSummary prints them below the table.
''' </summary>
Public Class prReportBaseSum
    Inherits prReportBase
    Protected Sum() As Decimal
    Private _SumMark() As Boolean
    Private _SumMarkSpec() As Boolean
    Public _SystemGodzinowy As Boolean = False
    ''' <summary>
    ''' Zeroes the totals at the start of every print run, so printing the same object again does
    ''' not add onto the last run's totals.
    ''' </summary>
    Protected Overrides Sub BeginPrint(ByRef e As System.Drawing.Printing.PrintEventArgs)
        MyBase.BeginPrint(e)
        If Not Sum Is Nothing Then
            Dim i As Integer = 0
            For i = 0 To Sum.Length - 1
                Sum(i) = Decimal.Zero
            Next
        End If
    End Sub
    Public Sub New()
        MyBase.New()
        ' The summary is two rows high: a label row and a totals row.
        Me.Item(enSections.Summary) = Reportww * 2
    End Sub

    Protected Property SumMark() As Boolean()
        Get
            Return _SumMark
        End Get
        Set(ByVal Value As Boolean())
            _SumMark = Value
            ' ReDim without Preserve gives one total per flag and resets all totals to zero; the
            ' flag array must not be Nothing.
            ReDim Sum(_SumMark.Length - 1)
        End Set
    End Property
    Protected Property SumMarkSpec() As Boolean()
        Get
            Return _SumMarkSpec
        End Get
        Set(ByVal Value As Boolean())
            _SumMarkSpec = Value
        End Set
    End Property

    Protected Overrides Sub PrintDetail(ByVal g As Graphics)
        ' Totals build up as rows print, after the base class has drawn the row. SumMark needs an
        ' entry for every table column.
        MyBase.PrintDetail(g)
        Dim Kol, i As Integer : Kol = 0
        Dim row As System.Data.DataRow
        row = ReportData.Rows.Item(CurrentDetail)
        Kol = row.Table.Columns.Count
        For i = 0 To Kol - 1
            If SumMark(i) Then
                ' SumMarkSpec is optional. A column uses hour arithmetic only when it is marked
                ' there and _SystemGodzinowy is True; otherwise the CorrectNull value with default
                ' 0 is added as a decimal.
                If Not (Me.SumMarkSpec Is Nothing) AndAlso SumMarkSpec(i) AndAlso _SystemGodzinowy Then
                    'Podsumowania "Godzinowe" dodają się w normalny sposób np 8:31 + 3:29 = 12:00
                    '                              a nie 12:00 = 12:11
                    Dim cp As New Logic.CzasPracy()
                    Sum(i) = cp.DodajGodziny(Sum(i), CorrectNull(row.Item(i), 0))
                Else
                    Sum(i) += CorrectNull(row.Item(i), 0)
                End If
            End If
        Next
    End Sub

    Protected Overrides Sub PrintSummary(ByVal g As Graphics)
        ' Two boundaries make one cell from 0 to the header's right edge, e.g. {0, 320}, so the
        ' label spans the whole table width.
        Dim SummaryColsWidth() As Integer = New Integer() {0, ReportHeadersWidth(ReportHeadersWidth.Length - 1)}
        FillTableRow(g, ReportFillBrushes, ReportPen, SummaryColsWidth, 0, Reportww, False, True)
        DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, New String() {"Podsumowanie"}, SummaryColsWidth, New System.Drawing.ContentAlignment() {System.Drawing.ContentAlignment.MiddleLeft}, 0, Reportww)

        DrawTableRow(g, Pens.Black, ReportColsWidth, Reportww, Reportww, True, True)
        ' Cell count follows Sum, which matches SumMark's length. Unmarked columns print empty,
        ' and marked ones use the same ReportFmt entry as the detail rows.
        Dim Kol, i As Integer : Kol = Sum.Length
        Dim s(Kol - 1) As String
        For i = 0 To Kol - 1
            If SumMark(i) Then
                s(i) = fmtString(Sum(i), ReportFmt(i))
            Else
                s(i) = ""
            End If
        Next
        DrawTableRowText(g, Brushes.Black, ReportFont, s, ReportColsWidth, ReportAlignment, Reportww, Reportww)
    End Sub
End Class
#End Region

#Region " prFromFile "
''' <summary>
''' Prints a text file one line per detail row, with the page count taken from the line count.
''' </summary>
Public Class prFromFile
    Inherits prHFBase

    Public FileName As String
    Protected prt_PracID As Long

    Public Sub New()
        MyBase.New()
        ' There is no column header, so the start-page section is zero high; each text line gets
        ' 25 units.
        Me(enSections.StartPage) = 0
        Me(enSections.Detail) = 25
        Me(enSections.EndPage) = 20
        StandardFont = New Font("Verdana", 11, FontStyle.Regular)

        CalculatePagesMode = enCalculatePagesMode.Calculate
    End Sub

    Public Overrides Sub Init()
        ' FileName must be set before Init. The pracid parameter is only stored here, in
        ' prt_PracID, for derived classes.
        prt_PracID = Parameters("pracid", "")

        Dim r As System.IO.TextReader
        r = New System.IO.StreamReader(FileName, System.Text.Encoding.GetEncoding("windows-1250"))
        Dim s As String
        s = r.ReadToEnd()
        r.Close()
        ' Line feeds are removed and the text is split on carriage returns, so CRLF and CR files
        ' give one element per line. For example, "a" CRLF "b" CRLF yields {"a", "b", ""}, and the
        ' trailing empty element is counted as a line. A file with LF-only endings becomes a
        ' single element.
        Text = s.Replace(vbLf, "").Split(vbCr)
    End Sub

    Protected Text() As String
    Protected Overloads Overrides Sub CalculatePages(ByVal DetailsCount As Integer)
        MyBase.CalculatePages(Text.Length)
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        ' CurrentDetail indexes Text directly; each line is drawn left aligned at its section's
        ' origin.
        Dim s As String = Text(CurrentDetail)
        DrawString(g, s, 0, 0, HorizontalAlignment.Left)
    End Sub
    Public Overrides Function RequiredParameters() As String()
        ' Declares pracid as required, matching the lookup in Init.
        Return New String() {"pracid"}
    End Function

End Class
#End Region

#Region " prFromFileReplace "
''' <summary>
''' Prints a file the same way, but placeholders are replaced before the text is split into lines.
''' </summary>
Public Class prFromFileReplace
    Inherits prFromFile

    Public Sub New()
        MyBase.New()
    End Sub
    Public Overrides Sub Init()
        prt_PracID = Parameters("pracid", "")

        Dim r As System.IO.TextReader
        r = New System.IO.StreamReader(FileName, System.Text.Encoding.GetEncoding("windows-1250"))
        Dim s As String
        s = r.ReadToEnd()
        r.Close()

        ' Loads the employee from prt_PracID; its ak_email field, defaulting to an empty string,
        ' replaces every *ak_email* placeholder.
        Dim Prac As New Logic.Kadry.cPracownik(prt_PracID)
        s = s.Replace("*ak_email*", Prac.Field("ak_email", ""))
        ' Replacement runs on the whole text before splitting, so a replacement value containing a
        ' carriage return adds printed lines.
        s = ReplaceZMienne(s)
        Text = s.Replace(vbLf, "").Split(vbCr)
    End Sub
    ''' <summary>
    ''' Hook for further replacements in derived classes; here it returns the text unchanged.
    ''' </summary>
    Protected Overridable Function ReplaceZMienne(ByVal val As String) As String
        Return val
    End Function
End Class
#End Region
