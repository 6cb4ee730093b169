' Prints three landscape or portrait staff reports. The first is a timesheet list with one row per
' employee of a group: a name, eight hour totals, and one column per absence symbol. GetTB builds
' that table during Init, PageInit derives column geometry from the current absence symbols,
' PrintDetail draws each row and accumulates totals, and PrintSummary prints an hours row and a
' days row. prPlanUrlopow prints a yearly leave plan with monthly columns and signature lines.
' prPlanUrlopowDetale lists each employee's planned leave date ranges.
Imports System.Drawing.Printing
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common.ADONET
Public Class prEwidencjaCzasuPracyLista : Inherits prReportBaseSum
    Private CzasPracyLogic As New CzasPracy
    Private _rok As Integer
    Private _miesiac As Integer
    Private _groupID As Long
    Private _systemGodzinowy As Boolean
    Public Typ As enTyp = enTyp.Miesieczna
    ''' <summary>
    ''' Counts the leading columns: the name plus eight hour totals. Absence columns start at this
    ''' index.
    ''' </summary>
    Private PierwszaTableInit As Integer = 9

    Public Sub New()
        Me.priv_Print.DefaultPageSettings.Landscape = True
        Me.DocumentName = "Ewidencja czasu pracy - lista"
        ReportHeaderFont = New Font("Times New Roman CE", 7, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 7, FontStyle.Regular)
        ' The row height is 18. The page-start section holds two header bands, and the summary
        ' holds three rows: the banner, the hours row and the days row.
        Reportww = 18
        Me(enSections.Title) = 75
        Me(enSections.StartPage) = 2 * Reportww
        Me(enSections.Detail) = Reportww
        Me(enSections.Summary) = Reportww * 3
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        ' Parameter values are converted to the declared field types on assignment.
        _rok = Parameters("rok", "")
        _miesiac = Parameters("miesiac", "")
        _groupID = Parameters("groupid", "")
        _systemGodzinowy = Parameters("systemgodzinowy", "")
        ' A monthly report shows "month/" before the year. A yearly report (Typ = Roczna) shows
        ' the year alone.
        ReportTitles = New String() {"EWIDENCJA CZASU PRACY - LISTA", _
        "ZA " & IIf(Typ = enTyp.Miesieczna, _miesiac & "/", "") & _rok & ", dla: " & Parameters("groupidname", "")}

        ' This must run after the fields above are set, because GetTB reads _rok, _miesiac,
        ' _systemGodzinowy and Typ.
        ReportData = GetTB(_groupID, _rok, _miesiac)
        ' There are 22 flags indexed by column: only column 0 (the name) is left out of the
        ' totals. PrintDetail reads SumMark for every table column, so the table can have at most
        ' 22 columns, which means at most 13 absence symbols.
        SumMark = New Boolean() {False, _
                  True, True, True, True, True, True, True, _
                  True, True, True, True, True, True, True, _
                  True, True, True, True, True, True, True}
        ' Sum1 holds day totals for the absence columns, in parallel with the hour totals in Sum.
        ReDim Sum1(SumMark.Length - 1)

    End Sub

    ''' <summary>
    ''' Geometry is rebuilt from the current absence symbol list. The name column is 140 wide, each
    ''' hour column 43, and each absence column 46. With three symbols, the header bands are {0,
    ''' 140, 484, 622}.
    ''' </summary>
    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        Dim Nieobecnosci As String() = CzasPracyLogic.NieobecnosciSymbole
        Dim aa As Integer = PierwszaTableInit + Nieobecnosci.Length

        ReportHeadersWidth = New Integer() {0, 140, 140 + (PierwszaTableInit - 1) * 43, 140 + (PierwszaTableInit - 1) * 43 + Nieobecnosci.Length * 46}
        ReportHeaders1 = New String() {"Pracownik", "Podsumowanie godzin", "Podsumowanie nieobecności (dni, godziny)"}
        ReportHeaders2 = New String() {"Pracownik", "Norma", "N.0%", "N.50%", "N.100%", "N.200%", "Razem", "Nocne", "W.niedz"}
        ' Keeps the nine fixed headers and appends one header per absence symbol.
        ReDim Preserve ReportHeaders2(PierwszaTableInit + Nieobecnosci.Length - 1)
        ReDim ReportHeaders2Alignment(21)
        For i As Integer = 1 To Nieobecnosci.Length
            ReportHeaders2(PierwszaTableInit + i - 1) = Nieobecnosci(i - 1)
        Next
        ReDim ReportColsWidth(aa)
        ReDim Me.ReportFmt(aa - 1)
        ReDim ReportAlignment(aa - 1)
        ReportColsWidth(0) = 0
        ReportFmt(0) = enFmt.enString
        ReportAlignment(0) = ContentAlignment.MiddleLeft
        ' Each ReportColsWidth(i) is the right edge of column i-1, so a branch's width applies to
        ' the previous column while its format applies to column i. The result is name = 140,
        ' columns 1 to 8 = 43, and absence columns = 46. Column 1 and the absence columns are
        ' formatted as text, and columns 2 to 8 as decimals.
        For i As Integer = 1 To aa - 1
            Select Case i
                Case 1
                    ReportColsWidth(i) = ReportColsWidth(i - 1) + 140
                    ReportFmt(i) = enFmt.enString
                ' This case must come before "Is < PierwszaTableInit + 1", otherwise index 9 would
                ' be caught by the decimal branch.
                Case PierwszaTableInit
                    ReportColsWidth(i) = ReportColsWidth(i - 1) + 43
                    ReportFmt(i) = enFmt.enString
                Case Is < PierwszaTableInit + 1
                    ReportColsWidth(i) = ReportColsWidth(i - 1) + 43
                    ReportFmt(i) = enFmt.enDecimal
                Case Else
                    ReportColsWidth(i) = ReportColsWidth(i - 1) + 46
                    ReportFmt(i) = enFmt.enString
            End Select
            ReportAlignment(i) = ContentAlignment.MiddleRight
            ReportHeaders2Alignment(i) = ContentAlignment.MiddleCenter
        Next
        ' Closes the last absence column, which the loop does not reach.
        ReportColsWidth(aa) = ReportColsWidth(aa - 1) + 46

    End Sub
    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Me.Title(g, ReportTitles, 10)
        ' The lower rule sits 15 units above the end of the 75-high title section.
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title) - 15, PageWidth, Me(enSections.Title) - 15)
    End Sub

    Private Sum1() As Decimal
    ''' <summary>
    ''' Clears the day totals at the start of every print run, so printing the same instance again
    ''' starts from zero.
    ''' </summary>
    Protected Overrides Sub BeginPrint(ByRef e As System.Drawing.Printing.PrintEventArgs)
        MyBase.BeginPrint(e)
        If Sum IsNot Nothing Then
            For i As Integer = 0 To Sum.Length - 1
                Sum1(i) = 0
            Next
        End If
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As System.Drawing.Graphics)
        Me.DrawTableRow(g, Pens.Black, ReportColsWidth, 0, Reportww, False, True)
        Dim Row As DataRow = Me.ReportData.Rows(Me.CurrentDetail)
        Dim cc As Integer = Row.Table.Columns.Count
        Dim Fields(cc - 1) As String
        Dim Parts() As String

        For i As Integer = 0 To cc - 1
            Fields(i) = fmtString(Row(i).ToString, Me.ReportFmt(i))
        Next
        Me.DrawTableRowText(g, Brushes.Black, ReportFont, Fields, ReportColsWidth, ReportAlignment, 0, Reportww)

        ' Columns below 9 hold plain hour values. Absence cells hold "days;hours" text. For
        ' example, "2;16" adds 2 to Sum1 and 16 to Sum. In the hour system the hours are combined
        ' by DodajGodziny instead of plain addition. Empty cells are skipped.
        For i As Integer = 0 To cc - 1
            If SumMark(i) = True Then
                If i < 9 Then
                    Sum(i) += CorrectNull(Row(i), 0)
                Else
                    Dim Str As String = CorrectNull(Row(i), 0)
                    If Str.Length > 0 Then
                        Try
                            Parts = Str.Split(";")
                            If _systemGodzinowy Then
                                Sum(i) = CzasPracyLogic.DodajGodziny(Sum(i), Parts(1))
                            Else
                                Sum(i) += Parts(1)
                            End If
                            Sum1(i) += Parts(0)
                        Catch
                            Debugger.Break()
                        End Try
                    End If

                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Draws three rows matching the 3 × Reportww summary height: a shaded "Podsumowanie" banner
    ''' across the full width, the hour totals labelled "godziny", and the day totals labelled
    ''' "dni".
    ''' </summary>
    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        Me.FillTableRow(g, Me.ReportFillBrushes, Me.ReportPen, New Integer() {0, ReportHeadersWidth(ReportHeadersWidth.Length - 1)}, 0, Reportww, False, True)
        Dim asd As String() = {"Podsumowanie"}
        Me.DrawTableRowText(g, Me.ReportDrawBrushes, ReportHeaderFont, asd, New Integer() {0, ReportHeadersWidth(ReportHeadersWidth.Length - 1)}, New ContentAlignment() {ContentAlignment.MiddleLeft}, 0, Reportww)
        Me.DrawTableRow(g, Pens.Black, ReportColsWidth, Reportww, Reportww, True, True)
        Dim cc As Integer = Sum.Length
        Dim Fields(cc - 1) As String

        For i As Integer = 0 To cc - 1
            If SumMark(i) Then
                Fields(i) = fmtString(Sum(i), enFmt.enDecimal)
            Else
                Fields(i) = "godziny"
            End If
        Next
        Me.DrawTableRowText(g, Brushes.Black, ReportFont, Fields, ReportColsWidth, ReportAlignment, Reportww, Reportww)

        For i As Integer = 0 To cc - 1
            ' The hours columns (1 to 8) are left blank in the days row, because only absence
            ' columns have day counts.
            If SumMark(i) And i > 8 Then
                Fields(i) = fmtString(Sum1(i), enFmt.enNumber)
            ElseIf i = 0 Then
                Fields(i) = "dni"
            Else
                Fields(i) = ""
            End If
        Next
        Me.DrawTableRow(g, Pens.Black, ReportColsWidth, Reportww * 2, Reportww, True, True)
        Me.DrawTableRowText(g, Brushes.Black, ReportFont, Fields, ReportColsWidth, ReportAlignment, Reportww * 2, Reportww)
    End Sub

    ''' <summary>
    ''' Builds the report table with the name, O1–O8 as Decimal and N1..Nk as text, with k equal to
    ''' the number of absence symbols. It adds one row per employee of the group and updates a
    ''' progress window after each row. For an empty group the loop never runs, so the progress
    ''' division by Max is never reached.
    ''' </summary>
    Private Function GetTB(ByVal GroupID As Long, ByVal Rok As Integer, ByVal Miesiac As Integer) As DataTable
        Dim mess As New frmMessage
        mess.ShowMessage("Trwa generowanie raportu")
        Dim KadryLogic As New Logic.Kadry
        Dim CzasPracyLokalny As New CzasPracy
        Dim InData As DataTable = KadryLogic.PracownicyNameFromGrup(GroupID)
        Dim Ret As New DataTable("return")

        Ret.Columns.Add("name", GetType(String))
        For i As Integer = 1 To 8
            Ret.Columns.Add("O" & i, GetType(Decimal))
        Next
        ' A separate CzasPracy instance is used only to count symbols, while the data comes from
        ' CzasPracyLogic.
        For i As Integer = 1 To CzasPracyLokalny.NieobecnosciSymbole.Length
            Ret.Columns.Add("N" & i, GetType(String))
        Next


        Dim Max As Integer = InData.Rows.Count
        Dim Licznik As Integer = 0
        For Each Row As DataRow In InData.Rows
            Dim rw As DataRow = Ret.NewRow
            Dim PracownikId = CLng(Row("id"))
            rw(0) = Row("name")
            Dim Obecnosc As CzasPracy.StructObecnoscGodziny
            If Me.Typ = enTyp.Miesieczna Then
                Obecnosc = CzasPracyLogic.ObecnoscGet(PracownikId, _miesiac, _rok)
            Else
                Obecnosc = CzasPracyLogic.ObecnoscGet(PracownikId, _rok)
            End If
            ' FmtSpec returns two-decimal text, which is converted back to Decimal when stored in
            ' an O column.
            rw(1) = FmtSpec(Obecnosc.GodzinyNormalne)
            rw(2) = FmtSpec(Obecnosc.NadGodziny0)
            rw(3) = FmtSpec(Obecnosc.NadGodziny1)
            rw(4) = FmtSpec(Obecnosc.NadGodziny2)
            rw(5) = FmtSpec(Obecnosc.NadGodziny3)
            rw(6) = FmtSpec(Obecnosc.GodzinyRazem)
            rw(7) = FmtSpec(Obecnosc.GodzinyNocne)
            If Me.Typ = enTyp.Miesieczna Then
                rw(8) = FmtSpec(CzasPracyLogic.PracaWNiedzieleISwieta(PracownikId, _miesiac, _rok))
            Else
                rw(8) = FmtSpec(CzasPracyLogic.PracaWNiedzieleISwieta(PracownikId, _rok))
            End If
            Dim Summaries As String()
            If Me.Typ = enTyp.Miesieczna Then
                Summaries = CzasPracyLogic.NieobecnosciPodsumowaniaGrup(PracownikId, _rok, _miesiac, _systemGodzinowy)
            Else
                Summaries = CzasPracyLogic.NieobecnosciPodsumowaniaGrup(PracownikId, _rok, _systemGodzinowy)
            End If
            ' Absence summaries fill columns from index 9 onward. More summaries than symbol
            ' columns would index past the table.
            For j As Integer = 0 To Summaries.Length - 1
                rw(8 + j + 1) = Summaries(j)
            Next
            Ret.Rows.Add(rw)
            Licznik += 1
            mess.ShowStatus(Licznik / Max * 100)
        Next
        mess.Close()
        Return Ret
    End Function
    ''' <summary>
    ''' Zero becomes "0". Other values get two decimals and no grouping, so 7.5 becomes "7.50" and
    ''' 1234.5 becomes "1234.50". The decimal separator follows the current culture.
    ''' </summary>
    Private Function FmtSpec(ByVal Value As Decimal) As String
        If Value = 0 Then Return 0
        Return Format(Value, "##0.00")
    End Function
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"miesiac", "rok", "groupid"}
    End Function

    ''' <summary>
    ''' Typ defaults to Miesieczna. Set it to Roczna before Init to switch to yearly data calls and
    ''' a title without the month.
    ''' </summary>
    Public Enum enTyp
        Roczna = 0
        Miesieczna = 1
    End Enum
End Class
''' <summary>
''' Prints a yearly leave plan: the name, leave due, leave granted, 12 monthly columns and the
''' remainder, followed by signature lines.
''' </summary>
Public Class prPlanUrlopow
    Inherits prReportBase
    Private CzasPracyLogic As New CzasPracy
    Private _rok As Integer
    Public Sub New()
        Me.priv_Print.DefaultPageSettings.Landscape = True
        Me.DocumentName = "Plan urlopów"
        ReportHeaderFont = New Font("Times New Roman CE", 7, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 7, FontStyle.Regular)
        Reportww = 18

        Me(enSections.Title) = 75
        Me(enSections.Detail) = Reportww
        Me(enSections.StartPage) = 2 * Reportww
        Me(enSections.Summary) = 60
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        Me.priv_Print.DefaultPageSettings.Landscape = True
        _rok = Parameters("rok", "")
        Me.ReportHeaders1 = {"Pracownik", "Urlop  (w tym planowany w miesiącach)"}
        Me.ReportHeaders2 = {"Nazwisko i imię", "należny", "udzielony", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "Pozostało"}
        Me.ReportTitles = New String() {"PLAN URLOPÓW", "Na " & _rok & ", dla: " & Parameters("groupidname", "")}
        ReportData = CzasPracyLogic.repPlanUrlopow(Parameters("groupid", ""), _rok, Parameters("systemgodzinowy", ""))
    End Sub

    Protected Overrides Sub PageInit(ByVal g As System.Drawing.Graphics)
        ' There are 17 boundaries for 16 columns. The name is 180 wide, the next 14 columns are 58
        ' each (so cw(15) = 992), and the last column stretches to the page width.
        Dim cw(16) As Integer
        Dim Fmt(15) As enFmt
        Dim Alg(15) As ContentAlignment
        cw(0) = 0
        cw(1) = 180
        Fmt(0) = enFmt.enString
        Alg(0) = ContentAlignment.MiddleLeft
        For i As Integer = 2 To 15
            cw(i) = cw(i - 1) + 58
            Fmt(i - 1) = enFmt.enDecimalNoSpaces
            Alg(i - 1) = ContentAlignment.MiddleRight
        Next
        cw(16) = Me.PageWidth
        Fmt(15) = enFmt.enDecimalNoSpaces
        Alg(15) = ContentAlignment.MiddleRight
        ReportColsWidth = cw
        ReportFmt = Fmt
        ReportAlignment = Alg
        ' The "Pracownik" band covers the name, and the leave band covers everything to the page
        ' edge.
        ReportHeadersWidth = New Integer() {0, 180, Me.PageWidth}
    End Sub
    Protected Overrides Sub PrintTitle(ByVal g As System.Drawing.Graphics)
        g.DrawLine(Pens.DarkBlue, 0, 0, PageWidth, 0)
        Me.Title(g, ReportTitles, 10)
        g.DrawLine(Pens.DarkBlue, 0, Me(enSections.Title) - 15, PageWidth, Me(enSections.Title) - 15)
    End Sub

    ''' <summary>
    ''' Prints the base summary, then signature lines for the employer and the union representative.
    ''' </summary>
    Protected Overrides Sub PrintSummary(ByVal g As System.Drawing.Graphics)
        MyBase.PrintSummary(g)
        Podpisy(g, "Podpis pracodawcy", "Podpis przedstawiciela związków zawodowych", 30, 0, 0, 50)
    End Sub
    Public Overrides Function RequiredParameters() As String()
        Return New String() {"groupid", "rok"}
    End Function
End Class
''' <summary>
''' Prints, in portrait, each employee's planned leave as "from" and "to" dates. Fixed widths are
''' 340 for the name and 150 per date, totalling 640.
''' </summary>
Public Class prPlanUrlopowDetale
    Inherits prReportBase
    Protected LogicCzasPracy As New CzasPracy
    Public Sub New()
        OrientationPortrait = True
        DocumentName = "Plan urlopów"
    End Sub


    Public Overrides Sub Init()
        MyBase.Init()
        Dim Rok As Integer
        Dim groupID As Long
        Dim groupName As String
        ReportHeaders1 = New String() {"Pracownik", "Daty planowanego urlopu"}
        ReportHeaders2 = New String() {"Nazwisko i imię", "Od dnia", "Do dnia"}
        ReportAlignment = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleLeft, _
        ContentAlignment.MiddleLeft}
        ReportHeadersWidth = {0, 340, 640}
        ReportColsWidth = {0, 340, 490, 640}
        ReportFmt = {enFmt.enString, enFmt.enDate, enFmt.enDate}
        Rok = Parameters("rok", "")
        groupID = Parameters("groupid", "")
        groupName = Parameters("groupidname", "")
        ReportTitles = New String() {"Urlopy planowane", "w roku: " & Rok & ", dla: " & groupName}
        ReportData = LogicCzasPracy.UrlopyPlanowaneList(groupID, Rok)
    End Sub
End Class
