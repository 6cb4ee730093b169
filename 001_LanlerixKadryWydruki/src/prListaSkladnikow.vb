' Prints a pay-components sheet for each employee picked by a group filter, two employees per
' portrait page. Init loads the employee ID list and sets the page count. PageInit builds the
' period text and titles. Each PrintDetail call uses DrukPrac to draw the employee at
' CurrentDetail in the top half and the next one in the bottom half, then moves CurrentDetail on
' by two.
Imports Lanlerix.Common.ADONET
Imports Lanlerix.Kadry.Wydruki.Print
Imports Lanlerix.Kadry.Logic
Imports System.Drawing
Imports System.Windows.Forms

Public Class prListaSkladnikow
    Inherits prReportBase
    Private _rok As Int32
    Private _mies As Int32
    Private _okresID As Int32
    Private _groupID As Int64
    Private _OkresString As String = ""
    Private _PlaceLogic As New Place
    Public Sub New()
        priv_Print.DefaultPageSettings.Landscape = False

        DocumentName = "Lista składników"
        ReportHeaderFont = New Font("Times New Roman CE", 6, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 6, FontStyle.Regular)
        StandardFont = New Font("VERDANA", 8, FontStyle.Regular)
        ' Detail is the only section given a height, so the whole page goes to employee blocks.
        Reportww = 14

        Me.Item(enSections.Header) = 0
        Me.Item(enSections.Title) = 0
        Me.Item(enSections.StartPage) = 0
        Me.Item(enSections.Footer) = 0
        Me.Item(enSections.Detail) = Reportww

        Me.CalculatePagesMode = enCalculatePagesMode.Fixed
    End Sub
    Public Overrides Sub Init()
        MyBase.Init()

        _rok = Parameters("rok", "")
        _mies = Parameters("miesiac", "")
        _okresID = Parameters("okresid", "")
        _groupID = Parameters("groupid", "")

        Dim Kadry As New Logic.Kadry
        ReportData = Kadry.PracownicyIDFromGroupFIltr(_groupID, 4, Date.Now, _okresID, "")
        ' Two employees fit on a page, so MaxPage is the row count halved and rounded up: 6 rows
        ' give 3 pages, and 5 rows give 5\2+1 = 3.
        If ReportData.Rows.Count Mod 2 = 0 Then
            MaxPage = (ReportData.Rows.Count / 2)
        Else
            MaxPage = (ReportData.Rows.Count \ 2) + 1
        End If

    End Sub
    Protected Overrides Sub PageInit(ByVal g As Graphics)

        Me.ReportHeaders1 = New String() {"Składniki płacy"}
        Me.ReportHeaders2 = New String() {"Składnik", "Wartość"}
        Me.ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight}
        Me.ReportHeadersWidth = New Integer() {0, 420}
        Me.ReportColsWidth = New Integer() {0, 320, 420}
        Me.ReportFmt = New enFmt() {enFmt.enString, enFmt.enDecimal}
        ' DrukPrac reuses this text in each employee's heading line.
        _OkresString = Me._mies & "/" & Me._rok & ", " & Me.Parameters("okres.nazwa", "")

        Me.ReportTitles = New String() {"KARTA SKŁADNIKÓW PŁACY", "Dla: " & Me.Parameters("groupidname", "") & ", " & "Okres: " & _OkresString}

    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"pracid", "okresid", "groupid", "rok", "miesiac"}
    End Function


    ''' <summary>
    ''' With an odd employee count, the second call on the last page gets an index past the table,
    ''' and DrukPrac returns without drawing.
    ''' </summary>
    Protected Overrides Sub PrintDetail(ByVal g As Graphics)
        DrukPrac(g, Me.CurrentDetail, 0)
        CurrentDetail += 1
        DrukPrac(g, Me.CurrentDetail, Me.PageHeight / 2)
        CurrentDetail += 1


    End Sub

    ''' <summary>
    ''' Left empty, so no page header is drawn.
    ''' </summary>
    Protected Overrides Sub PrintHeader(ByVal g As Graphics)

    End Sub

    ''' <summary>
    ''' Y is the top of the half-page block. The name line sits 10 below it and the table starts 10
    ''' further down.
    ''' </summary>
    Private Sub DrukPrac(ByVal g As Graphics, ByVal Number As Int64, ByVal Y As Integer)
        If Number > ReportData.Rows.Count - 1 Then Exit Sub
        Dim x, w As Integer
        Dim KW() As Integer
        Dim align() As ContentAlignment
        Dim _PracID As Int64 = ReportData.Rows(Number).Item(0)
        Dim tabSkl As DataTable = _PlaceLogic.SkladnikiAnalizaRaport(_okresID, _PracID)
        Dim pracOBJ As New Logic.Kadry.cPracownik(_PracID)
        Y = Y + 10
        Me.DrawString(g, pracOBJ.Name & ", " & _OkresString, Me.Fonts(enStandardFont.Tekst8B), 0, Y, HorizontalAlignment.Left)
        Y = Y + 10
        w = 90
        ' Four cells form two name/value pairs, each value column 90 wide: with PageWidth 700, x =
        ' 260 and KW = {0, 260, 350, 610, 700}.
        x = PageWidth / 2 - w
        KW = New Integer() {0, x, x + w, x * 2 + w, PageWidth}
        align = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight}
        Dim hi As Integer = 15
        ' Each pass prints components 2i and 2i+1 side by side. The bound uses / and is rounded,
        ' so it can allow one extra pass (4 rows: 1.5 rounds to 2), which the next check ends.
        For i As Integer = 0 To (tabSkl.Rows.Count - 1) / 2
            Dim val(3) As String
            If (i * 2) > tabSkl.Rows.Count - 1 Then Exit For
            val(0) = tabSkl.Rows(i * 2).Item(0)
            val(1) = Common.Formating.FormatToDecimal(CDec(tabSkl.Rows(i * 2).Item(1)))
            ' With an odd component count, the right pair on the last line stays blank.
            If (i * 2) + 1 <= tabSkl.Rows.Count - 1 Then
                val(2) = tabSkl.Rows((i * 2) + 1).Item(0)
                val(3) = Common.Formating.FormatToDecimal(CDec(tabSkl.Rows((i * 2) + 1).Item(1)))
            Else
                val(2) = ""
                val(3) = ""
            End If

            Me.DrawTableRow(g, Pens.Black, KW, Y, hi, True, True)
            Me.DrawTableRowText(g, Brushes.Black, Me.Fonts(enStandardFont.Tekst6), val, KW, align, Y, hi)
            Y = Y + hi
        Next


    End Sub



End Class
