' Prints any named report as a table, with the data coming from a Reports object built from the
' "report.name" parameter and the current parameters. Init derives per-column header, alignment
' and format from the DataTable column types, and measures the longest text in each column to
' choose portrait or landscape. PageInit turns those lengths into proportional column boundaries
' once the page width is known. Column 0 of the data is never printed; its cell shows a running
' row number instead.
Imports Lanlerix.Common
Imports Lanlerix.Kadry.Logic

Public Class prReports
    Inherits prReportBase

    Private MaxLength() As Integer
    Private MaxLengthSum As Integer = 0
    Public Sub New()
        DocumentName = "Raport"
        ' The title section has zero height; the only heading is the caption row in
        ' ReportHeaders1.
        Me.Item(Print.enSections.Title) = 0
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()

        Me.ReportHeaders1 = New String() {"Raport: " & Me.Parameters("report.caption", "")}

        Dim r As New Reports
        r.Name = Me.Parameters("report.name", "")
        r.SetParameters(Me.Parameters())
        Me.ReportData = r.DataTable

        Dim Cnt As Integer = Me.ReportData.Columns.Count
        ReDim Me.ReportHeaders2(Cnt - 1)
        ReDim Me.ReportAlignment(Cnt - 1)
        ReDim Me.ReportFmt(Cnt - 1)
        ' ReportColsWidth holds Cnt + 1 boundaries for Cnt columns, filled in PageInit.
        Me.ReportColsWidth = New Integer(Cnt) {}

        Me.ReportHeaders2(0) = "Lp"
        Me.ReportAlignment(0) = System.Drawing.ContentAlignment.MiddleCenter
        Me.ReportFmt(0) = enFmt.enNumber

        For i As Integer = 1 To Cnt - 1
            Me.ReportHeaders2(i) = Me.ReportData.Columns(i).ColumnName
            Select Case System.Type.GetTypeCode(Me.ReportData.Columns(i).DataType)
                Case TypeCode.DateTime
                    Me.ReportAlignment(i) = System.Drawing.ContentAlignment.MiddleCenter
                    Me.ReportFmt(i) = enFmt.enDate
                Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Me.ReportAlignment(i) = System.Drawing.ContentAlignment.MiddleRight
                    Me.ReportFmt(i) = enFmt.enDecimal
                Case TypeCode.SByte, TypeCode.Byte, _
                    TypeCode.Int16, TypeCode.UInt16, _
                    TypeCode.Int32, TypeCode.UInt32, _
                    TypeCode.Int64, TypeCode.UInt64
                    Me.ReportAlignment(i) = System.Drawing.ContentAlignment.MiddleRight
                    Me.ReportFmt(i) = enFmt.enNumber
                Case Else
                    Me.ReportAlignment(i) = System.Drawing.ContentAlignment.MiddleLeft
                    Me.ReportFmt(i) = enFmt.enString
            End Select
        Next
        ReDim MaxLength(Cnt - 1)
        For i As Integer = 1 To Cnt - 1
            MaxLength(i) = 0
            For Each row As System.Data.DataRow In Me.ReportData.Rows
                Dim s As String = CType(CorrectNull(row.Item(i), ""), String)
                ' Lengths are taken from the raw string value, not the formatted text.
                If s.Length > MaxLength(i) Then
                    MaxLength(i) = s.Length
                End If
            Next
            ' A minimum of 7 keeps short columns readable and also keeps MaxLengthSum above zero
            ' whenever there is a data column.
            If MaxLength(i) < 7 Then MaxLength(i) = 7
            MaxLengthSum += MaxLength(i)
        Next
        ' The estimate is roughly 12.64 units per character; a sum of 58 gives 733.12 and switches
        ' to landscape, while 57 gives 720.48 and stays portrait.
        If MaxLengthSum / 2 * 25.28 > 724 Then
            OrientationPortrait = False
        End If
    End Sub
    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        Dim i As Integer
        Dim Cnt As Integer = Me.ReportData.Columns.Count
        Me.ReportColsWidth(0) = 0
        Me.ReportColsWidth(1) = 44
        ' Wsp is the width left after the fixed 44-unit row-number column.
        Dim Wsp As Integer = Me.PageWidth - Me.ReportColsWidth(1)
        For i = 1 To Cnt - 2
            ' Each data column gets its share of Wsp, e.g. lengths 10 and 30 with Wsp 680 put the
            ' boundary at 44 + 170 = 214.
            Me.ReportColsWidth(i + 1) = Me.ReportColsWidth(i) + (Me.MaxLength(i) / Me.MaxLengthSum) * Wsp
        Next
        ' The last boundary is set to the page width exactly, absorbing any rounding from the
        ' integer assignments above.
        Me.ReportColsWidth(Cnt) = Me.PageWidth
    End Sub
    Protected Overrides Sub PrintStartPage(ByVal g As System.Drawing.Graphics)
        ' This is set before the base call so the single caption header spans the whole page
        ' width.
        Me.ReportHeadersWidth = New Integer() {0, Me.PageWidth}
        MyBase.PrintStartPage(g)
    End Sub
    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        Me.DrawTableRow(g, System.Drawing.Pens.Black, Me.ReportColsWidth, 0, Me.Reportww, False, True)
        Dim Row As System.Data.DataRow = Me.ReportData.Rows(Me.CurrentDetail)
        Dim Cnt As Integer = Row.Table.Columns.Count
        Dim S(Cnt - 1) As String
        Dim i As Integer
        ' The row number is 1-based, derived from CurrentDetail rather than from data column 0.
        S(0) = CType(Me.CurrentDetail + 1, String)
        For i = 1 To Cnt - 1
            S(i) = Me.fmtString(CType(Row(i).ToString(), String), Me.ReportFmt(i))
        Next
        Me.DrawTableRowText(g, System.Drawing.Brushes.Black, Me.ReportFont, S, Me.ReportColsWidth, Me.ReportAlignment, 0, Me.Reportww)
    End Sub
End Class
