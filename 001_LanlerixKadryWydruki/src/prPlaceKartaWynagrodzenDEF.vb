' Prints a user-defined pay card for one employee, with one table block per data row. Each block
' stacks DetailRows text lines, and the list's columns are spread column-major over Columns cells
' per line. Init reads the list definition (orientation, rows, column count, names and codes),
' loads the data and sizes the sections. PageInit derives cell edges, formats and alignment.
' PrintStartPage draws the column-name block, PrintDetail one data row, and PrintSummary a totals
' block from GetSum plus three signature fields.
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Common.ADONET
Imports Lanlerix.Kadry.Wydruki.Print
Imports System.Drawing

Public Class prPlaceKartaWynagrodzenDEF
    Inherits prReportBase
    Private PlaceLogic As New Place
    Private DetailRows As Integer           'ilosc wierszy sekcji wydruku DETAIL
    Private Columns As Integer              'ilosc kolumn na 1 ekranie
    Private OrientacjaPionowa As Boolean
    ''' <summary>
    ''' Maps a cell position to the number of a "val" data column. Init fills it as position i-1 →
    ''' column i.
    ''' </summary>
    Private ColumnsZawartosc() As Integer   'mapowanie kolumn w ListDefiniowana
    'parametry wywołania raportu
    Private _PracID As Long
    Private _ListaTypID As Long
    Private _ObliczanaTakWyplacanaNie As Boolean
    Private _okresID As Long
    Private _rok As Int32
    Private _mies As Int32
    Private listatypdanych As Int32
    'parametry listy
    Private Const MaxKol As Integer = 83          'ilosc kolumn zdefiniowanych w ListyPlacNazwyKolumn
    ''' <summary>
    ''' For each defined column, holds the codes after its name in the definition string; Init
    ''' passes them to the data query.
    ''' </summary>
    Private _kolumny(MaxKol - 1) As Microsoft.VisualBasic.Collection
    Private _kolumnyNazwy(MaxKol - 1) As String
    Private ListDefiniowanaCols As Integer = 0     'faktyczna ilość kolumn z ListaPlacDefinicja
    Private Const Sep1 = "#"    'Separator w Kolumny
    Private Const Sep2 = "|"    'Separator w Podzał

#Region "Dziedziczone"
    Public Sub New()
        DocumentName = "Kart wynagrodzeń definiowana"
        ReportHeaderFont = New Font("Times New Roman CE", 7, FontStyle.Bold)
        ReportFont = New Font("Times New Roman CE", 7, FontStyle.Regular)
        Reportww = 18
    End Sub

    Public Overrides Function RequiredParameters() As String()
        Return New String() {"listatypid", "lista.miesiac", "lista.obliczana", "lista.typdanych"}
    End Function
    Protected Overrides ReadOnly Property WydrukBezRamek() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Sub Init()
        _PracID = Parameters("pracid", "")
        _rok = Parameters("rok", "")
        _mies = Parameters("lista.miesiac", "")
        _okresID = Parameters("okresid", "")
        _ListaTypID = Parameters("listatypid", "")
        ' A list type under 1000 is not user-defined: a message is shown and printing stops before
        ' any setup.
        If _ListaTypID < 1000 Then MsgBox("To nie jest lista definiowana") : StopPrinting = True : Exit Sub
        _ObliczanaTakWyplacanaNie = Parameters("lista.obliczana", "")
        listatypdanych = Parameters("lista.typdanych", "")
        'konfigurancja raportu---------------------------------------------
        Dim LP As Place.structListaPlac
        If _ListaTypID >= 1000 Then LP = PlaceLogic.ListaPlacDefGet(_ListaTypID)
        OrientacjaPionowa = IIf(LP.Orient = 0, True, False)
        priv_Print.DefaultPageSettings.Landscape = Not OrientacjaPionowa
        DetailRows = LP.Rows
        ' Cells per line are the non-fixed columns divided by rows, rounded up. With Cols 14 and
        ' Rows 3, 10/3 is assigned as 3, and since 3*3 < 10 it becomes 4. The / result is rounded
        ' on assignment, so the correction applies only when rounding went down.
        Columns = (LP.Cols - 4) / LP.Rows
        If (Columns * LP.Rows) < (LP.Cols - 4) Then
            Columns = Columns + 1
        End If

        ' ReDim takes an upper bound, so there are LP.Cols+1 slots. The last slot keeps 0, which
        ' GetVal prints as blank.
        ReDim ColumnsZawartosc(LP.Cols)
        For i As Integer = 1 To LP.Cols
            ColumnsZawartosc(i - 1) = i
        Next

        'kolumny z tabeli definiujecej 
        Dim ListaPlacDefinicja As DataRow = PlaceLogic.ListyPlacDef(_ListaTypID)
        ' The definition row holds cols-3 column definitions in fields val4, val5 and so on.
        ListDefiniowanaCols = ListaPlacDefinicja("cols") - 3
        For i As Integer = 0 To (ListDefiniowanaCols - 1)
            Dim Definicja As String = ListaPlacDefinicja("val" & (i + 1 + 3).ToString)
            KolumnsDecode(Definicja, i)
        Next

        ReportData = PlaceLogic.KartaWynagrodzenDefiniowanaGet(_PracID, _ListaTypID, _rok, _mies, _okresID, _ObliczanaTakWyplacanaNie, listatypdanych, _kolumny, Parameters("systemgodzinowy", ""))
        ' With no data, the section heights below are never set.
        If ReportData Is Nothing Then Exit Sub
        If ReportData.Rows.Count = 0 Then Exit Sub

        Me.Item(enSections.Header) = 35
        Me.Item(enSections.Title) = 205
        Me.Item(enSections.StartPage) = DetailRows * Reportww
        Me.Item(enSections.Detail) = DetailRows * Reportww
        ' Summary is 60 taller than a detail block, leaving room for the signatures drawn 50 below
        ' the totals.
        Me.Item(enSections.Summary) = DetailRows * Reportww + 60
    End Sub
    ''' <summary>
    ''' Splits a definition on "#": the first part is the column name and the rest go into its
    ''' Collection. "Brutto#12#15" gives the name "Brutto" and the codes "12" and "15". An empty
    ''' string or a lone "#" gives an empty name and an empty Collection.
    ''' </summary>
    Private Sub KolumnsDecode(ByVal Str As String, ByVal Index As Integer)
        If Str = "" Or Str = Sep1 Then
            _kolumnyNazwy(Index) = ""
            _kolumny(Index) = New Collection
            Exit Sub
        End If
        Dim tab() As String = Str.Split(Sep1)
        _kolumnyNazwy(Index) = tab(0)
        Dim Col As New Collection
        For j As Integer = 1 To tab.Length - 1
            Col.Add(tab(j))
        Next
        _kolumny(Index) = Col
    End Sub
    Protected Overrides Sub PageInit(ByVal g As Graphics)
        ' hw holds Columns+1 cell edges. The first cell is 90 wide in portrait and 180 in
        ' landscape, and the rest share the remaining width evenly. For example, PageWidth 700,
        ' portrait, 4 columns: step 203.33, edges 0, 90, 293, 496, 700.
        Dim hw(Columns) As Integer
        Dim FMT(Columns - 1) As enFmt
        Dim aline(Columns - 1) As ContentAlignment

        hw(0) = 0
        If OrientacjaPionowa = True Then
            hw(1) = 90
        Else
            hw(1) = 180
        End If
        FMT(0) = enFmt.enString
        aline(0) = ContentAlignment.MiddleLeft
        For k As Integer = 2 To (Columns - 1)
            hw(k) = hw(k - 1) + (PageWidth - hw(1)) / (Columns - 1)
            FMT(k - 1) = enFmt.enNumber
            aline(k - 1) = ContentAlignment.MiddleRight
        Next
        hw(Columns) = PageWidth
        ' The loop stops at index Columns-2, so the last cell's format and alignment are set here.
        FMT(Columns - 1) = enFmt.enNumber
        aline(Columns - 1) = ContentAlignment.MiddleRight

        Me.ReportColsWidth = hw
        Me.ReportFmt = FMT
        Me.ReportAlignment = aline

    End Sub
    Protected Overrides Sub PrintHeader(ByVal g As Graphics)
        PrintMiastoData(g)
        KadryFirmaAdresShort(g, 0)
    End Sub
    Protected Overrides Sub PrintTitle(ByVal g As Graphics)
        Dim y As Integer = 00
        g.DrawLine(Pens.DarkBlue, 0, y, PageWidth, y)
        y += 2

        Dim Tytul As String = "Karta wynagrodzeń pracownika"
        Dim SubTytul As String = "za " & _rok
        ' A positive month prints as year/month. A negative value marks a period, printed as its
        ' absolute value plus the period name. Zero leaves only the year.
        If _mies > 0 Then
            SubTytul = SubTytul & "/" & _mies
        ElseIf _mies < 0 Then
            SubTytul = SubTytul & "/" & (-Me._mies).ToString & " okres: " & Me.Parameters("okres.nazwa", "")
        End If
        Dim Uwagi As String = ""
        If _ObliczanaTakWyplacanaNie Then
            Uwagi = "Za okres (memoriałowo)"
        Else
            Uwagi = "Wypłacane w okresie (kasowo)"
        End If

        Uwagi = Uwagi & ", "
        If listatypdanych = 0 Then
            Uwagi = Uwagi & "sumy miesięczne"
        Else
            Uwagi = Uwagi & "poszczególne listy"
        End If

        ReportTitles = New String() {Tytul, SubTytul, Uwagi}
        Me.Title(g, Me.ReportTitles, y)

        y = y + 0
        g.DrawLine(Pens.DarkBlue, 0, y, PageWidth, y)
        y = y + 4
        Me.KadryPracownikLong(g, _PracID, y, 0, "Dane pracownika", Me.PageWidth)
    End Sub

    Protected Overrides Sub PrintStartPage(ByVal g As Graphics)
        Me.DrawDetailHeader(g)
    End Sub

    Protected Overrides Sub PrintDetail(ByVal g As Graphics)
        Dim Y As Integer = 0
        ' Each detail section prints one data row, and its frame spans all DetailRows lines.
        Dim data As DataRow = ReportData.Rows(CurrentDetail)
        Me.DrawTableRow(g, ReportPen, ReportColsWidth, Y, Reportww * DetailRows, True, True)
        DrawDetail(g, data, Y)
    End Sub
    Protected Overrides Sub PrintSummary(ByVal g As Graphics)
        Dim ypoz As Integer = 00

        Dim data As DataRow = GetSum(ReportData)
        ' The totals block reuses the detail layout on a filled background.
        FillTableRow(g, ReportFillBrushes, ReportPen, ReportColsWidth, 0, Reportww * DetailRows, True, True)
        DrawDetail(g, data, 0)


        ypoz = Reportww * DetailRows + 50
        Podpisy(g, "Sporządził", ypoz + 00, 100, 30)
        Podpisy(g, "Sprawdził", ypoz + 00, 350, 30)
        Podpisy(g, "Zatwierdził", ypoz + 00, 600, 30)
    End Sub
    ''' <summary>
    ''' Builds a detached totals row, which is drawn but never added to the table. Null or empty
    ''' cells count as zero. If any other cell in a column fails IsNumeric, that column's total is
    ''' blank. With no rows, every total stays 0.
    ''' </summary>
    Private Function GetSum(ByVal data As DataTable) As DataRow
        Dim r As DataRow = data.NewRow
        r(0) = ""
        For j As Integer = 1 To data.Columns.Count - 1
            r(j) = 0
            For i As Integer = 0 To data.Rows.Count - 1
                If IsDBNull(data.Rows(i)(j)) OrElse data.Rows(i)(j).ToString() = "" Then
                    'pusta wartosc liczona jako zero
                ElseIf IsNumeric(data.Rows(i)(j)) Then
                    r(j) += CDec(CorrectNull(data.Rows(i)(j), 0))
                Else
                    r(j) = ""
                    Exit For
                End If
            Next
        Next
        Return r
    End Function

#End Region

    Private Sub DrawDetailHeader(ByVal g As Graphics)
        Dim V As Integer = 1
        For Row As Integer = 0 To (DetailRows - 1)
            V = Row + 1
            Me.FillTableRow(g, ReportFillBrushes, ReportPen, ReportColsWidth, Reportww * Row, Reportww, False, True)
            Dim val(Columns - 1) As String
            For cols As Integer = 0 To (Columns - 1)
                If Row = 0 And cols = 0 Then val(cols) = "Okres" Else val(cols) = _kolumnyNazwy(V)
                V = V + DetailRows
            Next
            Me.DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, val, ReportColsWidth, ReportHeaders2Alignment, Reportww * Row, Reportww)

        Next
    End Sub
    Private Sub DrawDetail(ByVal g As Graphics, ByVal _data As DataRow, ByVal Y As Integer)
        Dim V As Integer = 1
        For Row As Integer = 0 To (DetailRows - 1)
            V = Row + 1
            Dim val(Columns - 1) As String
            For cols As Integer = 0 To (Columns - 1)
                ' Uses the same column-major numbering as DrawDetailHeader, so each value lines up
                ' with its name.
                val(cols) = GetVal(_data, V)
                V = V + DetailRows
            Next
            Me.DrawTableRowText(g, ReportDrawBrushes, ReportHeaderFont, val, ReportColsWidth, ReportAlignment, Y + Reportww * Row, Reportww)

        Next
    End Sub
    Private Function GetVal(ByVal _data As DataRow, ByVal Index As Integer) As String
        ' Positions past the map, or mapped to 0, print blank.
        If ColumnsZawartosc.Length <= Index Then Return ""
        If ColumnsZawartosc(Index - 1) = 0 Then Return ""

        Dim n As Integer = 0
        n = 2
        ' Only position 1 is returned as raw text. Every other cell is formatted as a decimal, and
        ' "0" or empty prints blank.
        If Index < n Then
            Return CorrectNull(_data("val" & ColumnsZawartosc(Index - 1)), "")
        Else
            Dim s As String = CStr(CorrectNull(_data("val" & ColumnsZawartosc(Index - 1)), ""))
            If Not (s = "0") And Not (s = "") Then
                Return Common.Formating.FormatToDecimal(CDec(s))
            Else
                Return ""
            End If

        End If

    End Function
End Class
