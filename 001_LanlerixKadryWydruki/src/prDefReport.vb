' Builds a report whose layout and data come from an XML definition file named by the "xmlfile"
' parameter. Init loads the definition into DefReportsKadry, takes the orientation, fonts, data
' and titles from it, and then turns its ordered column definitions into the parallel per-column
' arrays the base report reads: headers, format, alignment, cumulative widths and sum flags.
Imports Lanlerix.Kadry.Logic
Public Class prDefReport
    Inherits prReportBaseSum
    Private logic As DefReportsKadry
    Public Sub New()
        Me.DocumentName = "Raport definiowany"
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()
        logic = New DefReportsKadry(Parameters("xmlfile", ""))
        Me.OrientationPortrait = logic.OrientationPortrait
        ReportData = logic.GetData(Parameters)
        ReportHeaderFont = logic.HeaderFont
        ReportFont = logic.ReportFont

        Dim ColsFormat As Collection = logic.ColsFormat
        Dim CurrentColFmt As Defreports.defrepColumnFormat
        ReDim ReportHeaders2(ColsFormat.Count - 1)
        ReDim ReportAlignment(ColsFormat.Count - 1)
        Dim Width As Integer
        ' Holds one more entry than there are columns, because each entry is a running boundary.
        ' For example, widths 100 and 50 give {0, 100, 150}.
        ReDim ReportColsWidth(ColsFormat.Count)
        ReportColsWidth(0) = 0

        ReDim SumMark(ColsFormat.Count - 1)
        ReDim Me.ReportFmt(ColsFormat.Count - 1)
        Dim ColCount As Integer = 0
        For Each ColFmt As Defreports.defrepColumnFormat In ColsFormat
            CurrentColFmt = ColFmt
            ReportHeaders2(ColCount) = CurrentColFmt.Title
            ' A format other than "string", "int" or "kwota" leaves that column's format and
            ' alignment at their default values.
            Select Case CurrentColFmt.fmt
                Case "string"
                    ReportFmt(ColCount) = enFmt.enString
                    ReportAlignment(ColCount) = ContentAlignment.MiddleLeft
                Case "int"
                    ReportFmt(ColCount) = enFmt.enNumber
                    ReportAlignment(ColCount) = ContentAlignment.MiddleRight
                Case "kwota"
                    ReportFmt(ColCount) = enFmt.enDecimal
                    ReportAlignment(ColCount) = ContentAlignment.MiddleRight
            End Select
            Width += CurrentColFmt.width
            ReportColsWidth(ColCount + 1) = Width
            SumMark(ColCount) = CurrentColFmt.sum
            ColCount += 1
        Next
        ' A single top header band, "Dane", spans from 0 to the total width.
        Me.ReportHeaders1 = {"Dane"}
        ReportHeadersWidth = New Integer() {0, Width}
        Me.ReportTitles = logic.Titles

    End Sub
End Class
